''' <summary>
''' Recognises EPROM-programmer data file layouts from a file's raw bytes. Each public Check_
''' routine receives the byte array and a length, looks for that layout's leader, record and end
''' markers, and, when they fit, works out a block size and other figures. It then shows them in a
''' message box titled with strNameOnly and strExtension. Most paths leave their verdict in the
''' shared strCmdStatus string as "Found" or "Not Found". Each block size is passed to EPROM_Type as
''' the upper-case hex text that Hex() produces, and EPROM_Type matches it exactly against known
''' device sizes and appends strLdEndNullsMsg.
''' </summary>
Module Mod_FileFmt
    ''' <summary>
    ''' Tests for a five-level frame: a byte 19, then eight bytes that are each 6 or 13, then a byte
    ''' 22 nine positions after the 19. Only start positions 0 to 5 are tried, so the scan may read
    ''' up to index 14. The block size is the number of 19 bytes from the first frame to the end of
    ''' the file.
    ''' </summary>
    Public Sub Check_5Level_BNPF_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim strLevelType As String = ""
        Dim intBlockSize_Dec As Integer = 0
        Dim strBlockSize_Hex As String = ""
        Dim intRLMOS_STX As Integer
        Dim i As Integer
        Dim j As Integer

        j = 0
        For i = 0 To 5
            ' The first start whose two end bytes fit is final. If its inner bytes then fail, the
            ' routine gives up at once and does not try a later start.
            If returnvalue(i) = 19 And returnvalue(i + 9) = 22 Then
                For j = i + 1 To i + 8
                    If returnvalue(j) <> 6 AndAlso returnvalue(j) <> 13 Then
                        strCmdStatus = "Not Found"
                        Exit Sub
                    End If
                Next j
                strLevelType = "Likely 5-Level BNPF"
                ' A byte 30 just before the frame selects the STX label. A frame at position 0 has
                ' nothing before it, so it always gets the NOSTX label.
                If i > 0 Then
                    If returnvalue(i - 1) = 30 Then
                        strLevelType &= " STX [08]"
                    Else
                        strLevelType &= " NOSTX [09]"
                    End If
                ElseIf i = 0 Then
                    strLevelType &= " NOSTX [09]"
                End If

                ' Counting below starts at this frame, so leader bytes before it are never counted
                ' as blocks.
                intRLMOS_STX = i    ' point STX to 1st LeaderChar

                Exit For
            End If
        Next i

        If strLevelType = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        Else
            strCmdStatus = "Found"
        End If

        ' Every byte 19 from the first frame onward counts as one block, including any 19 that
        ' appears later among other bytes. Example: 2048 frames give the hex text "800", which
        ' EPROM_Type matches exactly.
        For i = intRLMOS_STX To intFileLength - 1
            If returnvalue(i) = 19 Then      ' count Leaders
                intBlockSize_Dec += 1
            End If
        Next i

        strBlockSize_Hex = Hex(intBlockSize_Dec)

        strLevelType &= vbCrLf
        strLevelType &= vbCrLf & "Block Size is [Dec]" & intBlockSize_Dec & " [Hex]" & strBlockSize_Hex
        strLevelType &= vbCrLf & EPROM_Type(strBlockSize_Hex)
        Beep2()
        MsgBox(strLevelType, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
    End Sub
    ''' <summary>
    ''' Tests for a text layout with a byte 3 a few positions before the end, a byte 2 earlier on,
    ''' and a line beginning "L0" after it. The characters between the byte 2 and that "L" are shown
    ''' as the header text. The whole test runs inside a Try, so an index out of range becomes "Not
    ''' Found".
    ''' </summary>
    Public Sub Check_JEDEC_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim i As Integer
        Dim strLevelType As String

        ' Files under 20 bytes are rejected before any indexing that counts back from the end.
        If intFileLength < 20 Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        strLevelType = ""

        Dim k As Integer

        Dim out As Integer
        Dim out_A As Integer

        k = 5

        Try
            If returnvalue(0) = 10 Then intFileLength += 1
            Debug.Print(Chr(returnvalue(intFileLength - k)))
            ' k is the distance of the byte 3 from the end. It starts at 5 and is raised to 6, 7
            ' or 8 by a CR or LF in the last, second-last or third-last position, and the later
            ' test wins. Example: a length of 100 ending CR LF, with no break third from last,
            ' gives k = 7, so index 93 must hold the byte 3.
            If returnvalue(intFileLength - 1) = 13 Or returnvalue(intFileLength - 1) = 10 Then
                k = 6
            End If
            If returnvalue(intFileLength - 2) = 13 Or returnvalue(intFileLength - 2) = 10 Then
                k = 7
            End If
            If returnvalue(intFileLength - 3) = 13 Or returnvalue(intFileLength - 3) = 10 Then
                k = 8
            End If
            If returnvalue(intFileLength - k) <> 3 Then   ' ETX
                strCmdStatus = "Not Found"
                Exit Sub
            End If

            out = -1
            ' Only the first byte 2 counts, and the search stops ten bytes short of the end.
            For i = 0 To intFileLength - 10
                If returnvalue(i) = 2 Then    ' STX
                    out = i
                    Exit For
                End If
            Next

            If out = -1 Then
                strCmdStatus = "Not Found"
                Exit Sub
            End If

            ' Three searches follow, for LF "L0", for "*L0" and for LF CR "L0", each starting just
            ' after the byte 2. Each match sets out_A to the index of the "L". A later search that
            ' also matches replaces the earlier result.
            For i = out + 1 To intFileLength - 3
                If returnvalue(i) = 10 AndAlso Chr(returnvalue(i + 1)) = "L" AndAlso Chr(returnvalue(i + 2)) = "0" Then
                    out_A = i + 1
                    strCmdStatus = "Found"
                    Exit For
                End If
            Next

            For i = out + 1 To intFileLength - 3
                If Chr(returnvalue(i)) = "*" AndAlso Chr(returnvalue(i + 1)) = "L" AndAlso Chr(returnvalue(i + 2)) = "0" Then
                    out_A = i + 1
                    strCmdStatus = "Found"
                    Exit For
                End If
            Next

            For i = out + 1 To intFileLength - 4
                If returnvalue(i) = 10 AndAlso returnvalue(i + 1) = 13 AndAlso Chr(returnvalue(i + 2)) = "L" AndAlso Chr(returnvalue(i + 3)) = "0" Then
                    out_A = i + 2
                    strCmdStatus = "Found"
                    Exit For
                End If
            Next
            If strCmdStatus <> "Found" Then
                strCmdStatus = "Not Found"
                Exit Sub
            End If

            ' The header text is every byte after the byte 2 up to the "L", converted one by one,
            ' so a leading "*" or any line-break bytes are kept in it.
            For i = out + 1 To out_A - 1
                strLevelType &= Chr(returnvalue(i))
            Next
            Beep2()
            MsgBox("Likely JEDEC Format [91]." & vbCrLf & strLevelType, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
        Catch x As Exception
            strCmdStatus = "Not Found"
        End Try

    End Sub
    ''' <summary>
    ''' Tests for the octal text layouts. First it finds a leader byte 2, 1 or 18 and a closing byte
    ''' 3 or 20 near the end. Next it decides which separator byte repeats at a fixed spacing after
    ''' the leader. It then builds the report from the last "$A" address field, the separators after
    ''' it and any "$S" sumcheck.
    ''' </summary>
    Public Sub Check_ASCIIOctal_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim startingfrom As Integer
        Dim blockSize_Dec As Integer
        Dim startaddress_Dec As Integer
        Dim i As Integer
        Dim byteA As Integer
        Dim byteSTX_LRC As Integer
        Dim byteETX_LRC As Integer
        Dim byteSTX As Integer
        Dim byteETX As Integer
        Dim reclen As Integer
        Dim myReclen As Integer
        Dim reclen_hex As String
        Dim strMessage As String = ""
        Dim strMOSflagtype As String
        Dim startaddress As String
        Dim ASCIIOctal_sumcheck As String

        Dim bytes() As Byte

        ' These are the candidate separator bytes, tried in this order. Entry k pairs with
        ' ASCIIOctalText(k), and text entries 3 to 5 are the variants that the leader byte
        ' selects.
        Dim ASCIIOctalType() As Integer =
        {
            32,
            37,
            39
        }
        Dim ASCIIOctalText() As String =
                {
                    "Space [30]",
                    "Percent [31]",
                    "Apostrophe [32]",
                    "Space w/SOH[35]",
                    "Percent w/SOH[36]",
                    "SMS [37]"
                }
        byteA = 0

        strMOSflagtype = ""

        ' The first byte 2, 1 or 18 anywhere in the file is taken as the leader. Its kind is kept
        ' so the message text can be chosen later.
        For i = 0 To intFileLength - 1
            If returnvalue(i) = 2 Or returnvalue(i) = 1 Or returnvalue(i) = 18 Then    'STX, SOH or SOM
                If returnvalue(i) = 2 Then strMOSflagtype = "STX"
                If returnvalue(i) = 1 Then strMOSflagtype = "SOH"
                If returnvalue(i) = 18 Then strMOSflagtype = "SOM"
                startingfrom = i
                Exit For
            End If
        Next

        If strMOSflagtype = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        Dim endmesstext As String = ""

        ' The closing byte must lie between 5 and 100 positions before the end, and the scan runs
        ' backwards. endmesstext becomes non-empty only when a byte 3 or 20 is met, and the loop
        ' stops there. Math.Max keeps the lower bound at index 0 for short files.
        For i = intFileLength - 5 To Math.Max(0, intFileLength - 101) Step -1   ' skip Backwards 5 "bytes" to allow for bytes following Endflag
            If returnvalue(i) = 3 Or returnvalue(i) = 20 Then    'ETX or EOM
                If returnvalue(i) = 3 Then endmesstext = "ETX"
                If returnvalue(i) = 20 Then endmesstext = "EOM"
                Exit For
            ElseIf Chr(returnvalue(i + 1)) = "$" AndAlso Chr(returnvalue(i + 2)) = "A" Then
            Else
                endmesstext = ""
            End If
        Next

        If endmesstext = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        strMessage = ""
        strCmdStatus = ""
        ' Each candidate is tested on a copy of the 61 bytes starting at the leader with CR and LF
        ' removed, so line breaks do not upset the spacing. The first candidate that fits stops
        ' the search, and byteSTX_LRC keeps its value for the counts further down.
        For byteSTX = 0 To 2
            ReDim bytes(200)
            Dim idx As Integer = 0
            byteSTX_LRC = ASCIIOctalType(byteSTX)

            For i = startingfrom To startingfrom + 60
                If returnvalue(i) = 10 Or returnvalue(i) = 13 Then '10 - LF, 13 - CR
                    Continue For
                End If

                bytes(idx) = returnvalue(i)
                idx += 1
            Next

            ' ReDim Preserve keeps the copied bytes and leaves one extra slot at index idx, which
            ' is zero. The farthest test below, i + 28, reaches exactly that slot.
            ReDim Preserve bytes(idx)

            ' At each start the 8-bit test, eight separators four apart, is tried before the 4-bit
            ' test, eight separators three apart. Example: separators at copied indexes 2, 6, 10
            ' and so on up to 30 report 8-bit.
            For i = 0 To idx - 28
                If bytes(i) = byteSTX_LRC AndAlso _
                   bytes(i + 4) = byteSTX_LRC AndAlso _
                   bytes(i + 8) = byteSTX_LRC AndAlso _
                   bytes(i + 12) = byteSTX_LRC AndAlso _
                   bytes(i + 16) = byteSTX_LRC AndAlso _
                   bytes(i + 20) = byteSTX_LRC AndAlso _
                   bytes(i + 24) = byteSTX_LRC AndAlso _
                   bytes(i + 28) = byteSTX_LRC Then
                    strMessage = ASCIIOctalText(byteSTX)
                    ' An SOH leader turns the first two candidates into their "w/SOH" texts, and
                    ' an SOM leader turns the third into the SMS text. Any other pairing keeps the
                    ' plain text.
                    If byteSTX = 0 And strMOSflagtype = "SOH" Then strMessage = ASCIIOctalText(3)
                    If byteSTX = 1 And strMOSflagtype = "SOH" Then strMessage = ASCIIOctalText(4)
                    If byteSTX = 2 And strMOSflagtype = "SOM" Then strMessage = ASCIIOctalText(5)
                    strMessage &= ", 8-bit"
                    strCmdStatus = "Found"
                    Exit For
                End If

                If bytes(i) = byteSTX_LRC AndAlso _
                   bytes(i + 3) = byteSTX_LRC AndAlso _
                   bytes(i + 6) = byteSTX_LRC AndAlso _
                   bytes(i + 9) = byteSTX_LRC AndAlso _
                   bytes(i + 12) = byteSTX_LRC AndAlso _
                   bytes(i + 15) = byteSTX_LRC AndAlso _
                   bytes(i + 18) = byteSTX_LRC AndAlso _
                   bytes(i + 21) = byteSTX_LRC Then
                    strMessage = ASCIIOctalText(byteSTX)
                    If byteSTX = 0 And strMOSflagtype = "SOH" Then strMessage = ASCIIOctalText(3)
                    If byteSTX = 1 And strMOSflagtype = "SOH" Then strMessage = ASCIIOctalText(4)
                    If byteSTX = 2 And strMOSflagtype = "SOM" Then strMessage = ASCIIOctalText(5)
                    strMessage &= ", 4-bit"
                    strCmdStatus = "Found"
                    Exit For
                End If
            Next
            If strCmdStatus = "Found" Then
                Exit For
            End If
        Next

        blockSize_Dec = 0
        ' The count runs from two past the leader up to the first "$", counting the chosen
        ' separator each time it appears. It is reported as the bytes between explicit address
        ' fields.
        For i = startingfrom + 2 To intFileLength - 1
            If returnvalue(i) = byteSTX_LRC Then
                blockSize_Dec += 1
            ElseIf Chr(returnvalue(i)) = "$" Then
                Exit For
            End If
        Next

        byteETX = 0
        ' This time the last closing byte in the whole file is located. Index 0 is never tested,
        ' so byteETX = 0 means none was found.
        For i = intFileLength - 1 To 1 Step -1
            If returnvalue(i) = 3 Or returnvalue(i) = 20 Then
                byteETX = i
                Exit For
            End If
        Next

        If byteETX = 0 Then
            strMessage = ""
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        ASCIIOctal_sumcheck = ""
        ' After the closing byte, a "$S" followed by six characters that IsNumeric accepts
        ' supplies the sumcheck text. Any other character among those six rejects the file. If
        ' several such fields exist, their digits are joined.
        For i = byteETX To intFileLength - 1
            If returnvalue(i) = 36 Then    '$
                If returnvalue(i + 1) = 83 And intFileLength - 1 >= i + 7 Then    'S
                    For byteSTX = i + 2 To i + 7
                        If Not (IsNumeric(Chr(returnvalue(byteSTX)))) Then
                            strCmdStatus = "Not Found"
                            Exit Sub
                        Else
                            ASCIIOctal_sumcheck &= Chr(returnvalue(byteSTX))
                        End If
                    Next
                End If
            End If
        Next

        ' The six digits are split into two three-digit halves, each read as octal, shown in hex
        ' and padded to at least two digits. Example: "377001" gives FF and 01, shown as (Hex:
        ' FF01).
        If ASCIIOctal_sumcheck <> "" Then
            ASCIIOctal_sumcheck = vbCrLf & "Sumcheck in File is Octal: " & ASCIIOctal_sumcheck &
                " (Hex: " & Hex(Convert.ToInt32(Mid(ASCIIOctal_sumcheck, 1, 3), 8)).PadLeft(2, "0"c) &
                Hex(Convert.ToInt32(Mid(ASCIIOctal_sumcheck, 4, 6), 8)).PadLeft(2, "0"c) & ")"
        End If

        byteA = 0
        ' The last "$A" before the closing byte marks the final address field. byteA = 0 also
        ' serves as "not found", so a field at index 0 is not used.
        For i = byteETX - 1 To 0 Step -1
            If returnvalue(i) = 36 And returnvalue(i + 1) = 65 Then '$A
                byteA = i
                Exit For
            End If
        Next
        startaddress = ""
        If byteA <> 0 Then
            ' The address text runs from just after "$A" to the first comma or period, at most
            ' twelve characters. byteSTX is reused here to hold the index of that comma or period.
            For i = byteA + 2 To byteA + 13
                If returnvalue(i) = 44 Or returnvalue(i) = 46 Then    ', or .
                    byteSTX = i
                    Exit For
                Else
                    startaddress &= Chr(returnvalue(i))
                End If
            Next
            myReclen = 0

            ' reclen counts the separators after the final address field up to the closing byte,
            ' which are the data entries of the last run.
            For i = byteSTX + 1 To byteETX
                If returnvalue(i) = byteSTX_LRC Then
                    myReclen += 1
                End If
            Next
            reclen = myReclen
            If startaddress = "" Then
                strCmdStatus = "Not Found"
                Exit Sub
            End If
            Try
                ' The "&O" prefix makes the conversion read the text as octal, and a non-octal
                ' character throws, which rejects the file. Example: "3770" gives 2040.
                startaddress_Dec = CType("&O" & startaddress, Integer)
            Catch ex As Exception
                strCmdStatus = "Not Found"
                Exit Sub
            End Try

            strMessage = strMessage & ASCIIOctal_sumcheck & vbCrLf

            ' The block size is the last address plus the entries after it. Example: address 3770
            ' octal (2040) with 8 trailing separators gives 2048, hex "800".
            byteETX_LRC = startaddress_Dec + reclen

            reclen_hex = Hex(byteETX_LRC)

            ' strMessage already holds the variant text and sumcheck line, so the format name is
            ' put in front and the size lines are added after.
            strMessage = "Likely ASCII-Octal " & strMessage &
                vbCrLf & "Block Size is [Dec]" & CStr(byteETX_LRC) & " [Hex]" & reclen_hex

            strMessage &= vbCrLf & "Bytes between explicit AddressFields is [Dec]" & CStr(blockSize_Dec) & " [Hex]" &
              Hex(blockSize_Dec)

            strMessage &= vbCrLf & EPROM_Type(reclen_hex)
        Else
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        Beep2()
        MsgBox(strMessage, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
    End Sub
    ''' <summary>
    ''' Tests for a layout whose text, after at most two leading CR or LF bytes, begins with "!M" or
    ''' "?M". Everything after the first comma that appears by index 12 is taken as hex text, with
    ''' spaces and line breaks dropped. The distance to the next comma is the record size, and half
    ''' the remaining character count is the block size.
    ''' </summary>
    Public Sub Check_RCACosmac_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim SN_P1 As String
        Dim strRCALDDA As String = ""
        Dim strRCALOCCU As String = ""
        Dim strLevelType As String = ""
        Dim pos0 As Integer
        Dim pos1 As Integer
        Dim pos2 As Integer
        Dim startbyte As Integer
        Dim Addr_len As Integer

        pos0 = 0
        pos1 = 0
        startbyte = 0

        ' Each CR or LF in the first two positions moves the start by one, so a CR LF pair before
        ' "!M" still matches.
        If returnvalue(0) = 13 Or returnvalue(0) = 10 Then startbyte += 1
        If returnvalue(1) = 13 Or returnvalue(1) = 10 Then startbyte += 1

        SN_P1 = Chr(returnvalue(startbyte)) & Chr(returnvalue(startbyte + 1))
        If SN_P1 <> "!M" And SN_P1 <> "?M" Then

            strCmdStatus = "Not Found"
            Exit Sub

        End If

        startbyte += 2

        strRCALDDA = ""
        ' The scan runs from after the two-character prefix to index 12 for the first comma, and
        ' pos0 then points just past it. Without a comma the For loop leaves pos0 at 13. The
        ' characters gathered before the comma are discarded just below.
        For pos0 = 0 + startbyte To 12
            If Chr(returnvalue(pos0)) = "," Then
                pos0 += 1
                Exit For
            ElseIf Chr(returnvalue(pos0)) = " " Then
            Else
                strRCALDDA &= Chr(returnvalue(pos0))
            End If
        Next

        strRCALOCCU = "Likely RCA Cosmac [70]"
        strRCALDDA = ""
        For pos1 = pos0 To intFileLength - 1
            strRCALDDA &= Chr(returnvalue(pos1))
        Next

        strRCALDDA = strRCALDDA.Replace(" ", "")
        strRCALDDA = strRCALDDA.Replace(vbLf, "")
        strRCALDDA = strRCALDDA.Replace(vbCr, "")

        ' InStr is 1-based, so the comma's position minus one is the number of characters before
        ' it. Example: "0A1B2C,..." gives 6. With no comma left InStr returns 0, giving -1.
        Addr_len = InStr(strRCALDDA, ",") - 1

        strRCALDDA = strRCALDDA.Replace(",", "")

        ' Two hex characters make one byte, so the character count is halved and rounded down.
        ' Example: 4096 characters give 2048, hex "800".
        pos2 = Len(strRCALDDA) \ 2

        strLevelType = Hex(pos2)

        strRCALOCCU = strRCALOCCU & vbCrLf & "Record size is [Dec]" & CStr(Addr_len) & " [Hex]" & Hex(Addr_len)
        strRCALOCCU = strRCALOCCU & vbCrLf & "Block Size is [Dec]" & CStr(pos2) & " [Hex]" & strLevelType
        strRCALOCCU = strRCALOCCU & vbCrLf & EPROM_Type(strLevelType)
        Beep2()
        MsgBox(strRCALOCCU, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
        strCmdStatus = "Found"

    End Sub
    ''' <summary>
    ''' Tests by fixed byte positions. After up to two leading CR or LF bytes there must be a byte
    ''' 83, a byte 88 five to seven positions after it, another 88 eighteen to twenty positions
    ''' beyond that, and a byte 42 among the last three bytes. The block size is eight times the
    ''' number of 88 bytes between the first 88 and the 42.
    ''' </summary>
    Public Sub Check_FairchildFairbug_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim j As Integer
        Dim blocksize As Integer
        Dim formula As String
        Dim strLevelType As String
        Dim newfairbug_star As Integer
        Dim tcheck As Integer
        Dim newfairbug_x As Integer
        Dim m As Integer
        Dim q As Integer

        If intFileLength < 20 Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        strLevelType = ""
        formula = ""

        q = 0
        If returnvalue(0) = 13 Or returnvalue(0) = 10 Then q += 1
        If returnvalue(1) = 13 Or returnvalue(1) = 10 Then q += 1

        ' Only the first position after the skipped line breaks is ever tested. A match exits the
        ' loop and a mismatch rejects the file, so the byte 83 must sit exactly there.
        For j = 0 + q To intFileLength - 1
            If returnvalue(j) = 83 And (returnvalue(j + 5) = 88 Or returnvalue(j + 6) = 88 Or returnvalue(j + 7) = 88) Then
                strLevelType = "Found"
                newfairbug_x = j + 5
                Exit For
            Else
                strLevelType = ""
                strCmdStatus = "Not Found"
                Exit Sub
            End If
        Next


        ' The first byte 88 among the three positions starting five past the 83 must have another
        ' 88 18, 19 or 20 positions on. newfairbug_x then marks that first 88.
        For j = newfairbug_x To newfairbug_x + 2
            If returnvalue(j) = 88 Then
                If returnvalue(j + 18) = 88 Or returnvalue(j + 19) = 88 Or returnvalue(j + 20) = 88 Then
                    strLevelType = "Found"
                    newfairbug_x = j
                    Exit For
                Else
                    strLevelType = ""
                    strCmdStatus = "Not Found"
                    Exit Sub
                End If
            End If
        Next

        ' The last three bytes are scanned backwards without stopping, so the lowest index among
        ' them that holds 42 is where counting ends.
        For j = intFileLength - 1 To intFileLength - 3 Step -1
            If returnvalue(j) = 42 Then
                strCmdStatus = "Found"
                newfairbug_star = j
                strLevelType = "Likely Fairchild Fairbug [80]"
            End If
        Next

        tcheck = 0
        For j = newfairbug_x To newfairbug_star - 1
            If returnvalue(j) = 88 Then
                tcheck += 1
            End If
        Next

        ' Each 88 counts as one eight-byte record. Example: 256 records give 2048, hex "800".
        m = 8
        blocksize = tcheck * m

        formula = Hex(blocksize)

        strLevelType = strLevelType & vbCrLf & "Record size is [Dec]" & CStr(m) & " [Hex]" & Hex(m)
        strLevelType = strLevelType & vbCrLf & "Block Size is [Dec]" & CStr(blocksize) & " [Hex]" & formula
        strLevelType = strLevelType & vbCrLf & EPROM_Type(formula)
        Beep2()
        MsgBox(strLevelType, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)

    End Sub
    ''' <summary>
    ''' Tests for the framed binary-text layouts: a "B" and an "F" nine positions apart within the
    ''' first six bytes, with the eight characters between them all N/P, all H/L or all 0/1. The
    ''' alphabet found and whether a byte 2 precedes the first frame choose the label. The block
    ''' size is the number of such frames in the file.
    ''' </summary>
    Public Sub Check_ASCIIBinary_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim i As Integer
        Dim blockType As String = ""
        Dim sumcheck As String = ""
        Dim STXType As String = ""
        Dim byteB As Integer
        Dim trailingchar As String = ""
        Dim k As Integer
        Dim m As Integer
        Dim p As Integer

        k = 0
        sumcheck = ""

        For i = 0 To 5 '                leaderchars may vary
            If Chr(returnvalue(i)) = "B" And Chr(returnvalue(i + 9)) = "F" Then
                blockType = "Likely ASCII-"

                ' When the frame is at position 0, STXType stays empty, and the tests below treat
                ' that the same as NOSTX.
                If i > 0 Then
                    If returnvalue(i - 1) = 2 Then
                        STXType = "STX"
                    Else
                        STXType = "NOSTX"
                    End If
                End If

                byteB = i
                Exit For
            End If
        Next
        If blockType = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        ' trailingchar is set for each inner character that passes. The first failure clears it
        ' and ends the loop, so it is non-empty only when all eight characters pass.
        For p = byteB + 1 To byteB + 8
            If returnvalue(p) <> 78 And returnvalue(p) <> 80 Then    'N or P
                trailingchar = ""
                Exit For
            End If

            If STXType = "STX" Then
                trailingchar = "BNPF STX [01]"
            Else
                trailingchar = "BNPF NOSTX [05]"
            End If
        Next

        ' The H/L alphabet and then the 0/1 alphabet are tried only when the one before failed.
        If trailingchar = "" Then
            For p = byteB + 1 To byteB + 8
                If returnvalue(p) <> 72 And returnvalue(p) <> 76 Then    'H or L
                    trailingchar = ""
                    Exit For
                End If

                If STXType = "STX" Then
                    trailingchar = "BHLF STX [02]"
                Else
                    trailingchar = "BHLF NOSTX [06]"
                End If
            Next
        End If

        If trailingchar = "" Then
            For p = byteB + 1 To byteB + 8
                If returnvalue(p) <> 48 And returnvalue(p) <> 49 Then    '0 or 1
                    trailingchar = ""
                    Exit For
                End If

                If STXType = "STX" Then
                    trailingchar = "B10F STX [03]"
                Else
                    trailingchar = "B10F NOSTX [07]"
                End If
            Next
        End If

        If trailingchar = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        Else
            strCmdStatus = "Found"
            blockType &= trailingchar
        End If
        k = 0
        ' Every position where "B" and "F" stand nine apart counts, anywhere in the file. Example:
        ' 2048 frames give hex "800".
        For m = 0 To intFileLength - 10
            If Chr(returnvalue(m)) = "B" And Chr(returnvalue(m + 9)) = "F" Then
                k += 1
            End If
        Next

        sumcheck = Hex(k)
        blockType &= vbCrLf
        blockType = blockType & vbCrLf & "Block Size is [Dec]" & CStr(k) & " [Hex]" & sumcheck
        blockType = blockType & vbCrLf & EPROM_Type(sumcheck)
        Beep2()
        MsgBox(blockType, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
    End Sub
    ''' <summary>
    ''' Tests for an asterisk-led hex layout. The file may begin only with bytes 0, 10, 13 or 20
    ''' before a "*". From the last byte that is not padding, the routine steps back past a "$S"
    ''' field and then over a run of entries spaced three bytes apart, counting each one. The hex
    ''' number before that run is the address, and address plus count is the block size.
    ''' </summary>
    Public Sub Check_STAGHex_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim i As Integer
        Dim strMessage As String = ""
        Dim startingfrom As Integer
        Dim tmpRecNumbers As Integer
        Dim Addrlen_hex As String
        Dim blockSize_Dec As Integer
        Dim byte_to_scan As Integer
        Dim afterbar As String
        Dim check_byteA_Dec As Integer

        For i = 0 To intFileLength - 1
            byte_to_scan = returnvalue(i)
            Select Case byte_to_scan
                ' Bytes 0, 10, 13 and 20 are skipped as padding. Any other byte before the "*"
                ' rejects the file.
                Case 0, 10, 13, 20
                    '                              NUL, LF, CR
                Case 42     ' *
                    startingfrom = i
                    Exit For
                Case Else
                    strCmdStatus = "Not Found"
                    Exit Sub
            End Select
        Next

        ' startingfrom is reused to point at the last byte that is not padding. The "*" position
        ' found above is no longer used.
        For i = intFileLength - 1 To 0 Step -1
            byte_to_scan = returnvalue(i)
            Select Case byte_to_scan
                Case 0, 10, 13, 20
                Case Else
                    startingfrom = i
                    Exit For
            End Select
        Next

        ' The file is rejected only when the byte six back is not 36 and the byte five back is not
        ' 83. One of the two matching is enough to go on.
        If returnvalue(startingfrom - 6) <> 36 AndAlso returnvalue(startingfrom - 5) <> 83 Then    '$S
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        tmpRecNumbers = 0
        ' Walking back three bytes at a time, each position where both it and the position three
        ' earlier hold byte 32 counts one entry. The first position that fails marks the end of
        ' the address text.
        For i = startingfrom - 7 To 0 Step -3
            If returnvalue(i) = 32 And returnvalue(i - 3) = 32 Then
                tmpRecNumbers += 1
            Else
                startingfrom = i
                Exit For
            End If
        Next

        afterbar = ""
        ' The address is the text between the previous LF or byte 0 and that position.
        ' Convert.ToInt32 reads it as hex and throws on any other character. Example: "7F8" with 8
        ' counted entries gives 2040 + 8 = 2048, hex "800".
        For i = startingfrom - 1 To 0 Step -1
            If returnvalue(i) = 0 OrElse returnvalue(i) = 10 Then    'NUL or LF
                Exit For
            End If
            afterbar = Chr(returnvalue(i)) & afterbar
        Next

        blockSize_Dec = Convert.ToInt32(afterbar, 16)

        check_byteA_Dec = blockSize_Dec + tmpRecNumbers
        Addrlen_hex = Hex(check_byteA_Dec)

        strMessage &= vbCrLf
        strMessage &= vbCrLf & "Bytes between explicit AddressFields is [Dec]" & CStr(tmpRecNumbers) & " [Hex]" & Hex(tmpRecNumbers)
        strMessage = "Likely STAG Hex " & strMessage & vbCrLf & "Block Size is [Dec]" & CStr(check_byteA_Dec) & " [Hex]" & Addrlen_hex
        strMessage &= vbCrLf & EPROM_Type(Addrlen_hex)
        strCmdStatus = "Found"

        Beep2()
        MsgBox(strMessage, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
    End Sub
    ''' <summary>
    ''' Tests for the hex text layouts in the same way as the octal routine, but with four candidate
    ''' separators and hex addresses. With a "$A" field, the block size is the last address plus the
    ''' separators after it. Without one, the size is estimated from the byte span between the
    ''' leader and the closing byte. The first address field and the "$S" sumcheck are shown when
    ''' present.
    ''' </summary>
    Public Sub Check_ASCIIHex_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim NumCh As Integer
        Dim startingfrom As Integer
        Dim ENDCH As Integer
        Dim ENDCH_LRC As Integer
        Dim reclen As Integer
        Dim i As Integer
        Dim a2 As Integer
        Dim byteA As Integer
        Dim byteF As Integer
        Dim output_st As String
        Dim rectype As String
        Dim bytes() As Byte
        ' These are the candidate separators, paired by index with ASCIIHex_Text. Text entries 4
        ' to 7 are the variants that the leader byte selects.
        Dim ASCIIHex_Type() As Integer =
        {
            32,
            37,
            39,
            44
        }
        Dim ASCIIHex_Text() As String =
        {
            "Space [50]",
            "Percent [51]",
            "Apostrophe [52]",
            "Comma [53]",
            "Space w/SOH [55]",
            "Percent w/SOH [56]",
            "SMS [57]",
            "Comma w/SOH [58]"
        }
        Dim strMessage As String = ""
        Dim blockSize_Dec As Integer
        Dim blocksize_Hex As String
        Dim afterbar_SOH As Integer
        Dim afterbar_SOMAX As Integer
        Dim ASCIIblockSize_Dec As Integer
        Dim ASCIIHex_sumcheck As String
        Dim startaddress As String
        Dim endaddress As String

        rectype = ""
        ' Only the first 101 bytes, or fewer in a short file, are searched for a leader byte 2, 1
        ' or 18.
        For i = 0 To Math.Min(100, intFileLength - 1)    ' find Leader
            If returnvalue(i) = 2 Or returnvalue(i) = 1 Or returnvalue(i) = 18 Then    'STX, SOH or SOM
                If returnvalue(i) = 2 Then rectype = "STX"
                If returnvalue(i) = 1 Then rectype = "SOH"
                If returnvalue(i) = 18 Then rectype = "SOM"
                startingfrom = i
                Exit For
            End If
        Next

        If rectype = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        output_st = ""

        ' The closing byte must lie between 5 and 100 positions before the end, and output_st
        ' becomes non-empty only when a byte 3 or 20 is met.
        For i = intFileLength - 5 To Math.Max(0, intFileLength - 101) Step -1   ' skip Backwards 5 "bytes" to allow for bytes following Endflag
            If returnvalue(i) = 3 Or returnvalue(i) = 20 Then     'ETX or EOM
                If returnvalue(i) = 3 Then output_st = "ETX"
                If returnvalue(i) = 20 Then output_st = "EOM"
                Exit For
            ElseIf Chr(returnvalue(i + 1)) = "$" AndAlso Chr(returnvalue(i + 2)) = "A" Then
            Else
                output_st = ""
            End If
        Next

        If output_st = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        strMessage = ""
        strCmdStatus = ""
        ' This is the same separator test as the octal form, but on 51 bytes from the leader. The
        ' 8-bit pattern is eight separators three apart, and the 4-bit pattern is eight separators
        ' two apart. The first candidate that fits stops the search, and ENDCH_LRC keeps it.
        For a2 = 0 To 3
            ReDim bytes(200)
            ENDCH = 0
            ENDCH_LRC = ASCIIHex_Type(a2)

            For i = startingfrom + 0 To startingfrom + 50
                If returnvalue(i) = 10 Or returnvalue(i) = 13 Then '10 - LF, 13 - CR
                    Continue For
                End If

                bytes(ENDCH) = returnvalue(i)
                ENDCH += 1
            Next

            ReDim Preserve bytes(ENDCH)

            ' The loop stops 21 short of the copied length, so the farthest test, i + 21, reaches
            ' at most the zero slot that ReDim Preserve adds.
            For i = 0 To ENDCH - 21
                If bytes(i) = ENDCH_LRC AndAlso bytes(i + 3) = ENDCH_LRC AndAlso _
                   bytes(i + 6) = ENDCH_LRC AndAlso bytes(i + 9) = ENDCH_LRC AndAlso _
                   bytes(i + 12) = ENDCH_LRC AndAlso bytes(i + 15) = ENDCH_LRC AndAlso _
                   bytes(i + 18) = ENDCH_LRC AndAlso bytes(i + 21) = ENDCH_LRC Then

                    strMessage = ASCIIHex_Text(a2)
                    ' An SOH leader maps the first, second and fourth candidates to their "w/SOH"
                    ' texts, and an SOM leader maps the third to the SMS text.
                    If a2 = 0 And rectype = "SOH" Then strMessage = ASCIIHex_Text(4)
                    If a2 = 1 And rectype = "SOH" Then strMessage = ASCIIHex_Text(5)
                    If a2 = 2 And rectype = "SOM" Then strMessage = ASCIIHex_Text(6)
                    If a2 = 3 And rectype = "SOH" Then strMessage = ASCIIHex_Text(7)

                    strMessage = strMessage & ", 8-bit"
                    strCmdStatus = "Found"
                    Exit For

                ElseIf bytes(i) = ENDCH_LRC AndAlso bytes(i + 2) = ENDCH_LRC AndAlso _
                   bytes(i + 4) = ENDCH_LRC AndAlso bytes(i + 6) = ENDCH_LRC AndAlso _
                   bytes(i + 8) = ENDCH_LRC AndAlso bytes(i + 10) = ENDCH_LRC AndAlso _
                   bytes(i + 12) = ENDCH_LRC AndAlso bytes(i + 14) = ENDCH_LRC Then

                    strMessage = ASCIIHex_Text(a2)
                    If a2 = 0 And rectype = "SOH" Then strMessage = ASCIIHex_Text(4)
                    If a2 = 1 And rectype = "SOH" Then strMessage = ASCIIHex_Text(5)
                    If a2 = 2 And rectype = "SOM" Then strMessage = ASCIIHex_Text(6)
                    If a2 = 3 And rectype = "SOH" Then strMessage = ASCIIHex_Text(7)
                    strMessage = strMessage & ", 4-bit"
                    strCmdStatus = "Found"
                    Exit For

                End If
            Next

            If strCmdStatus = "Found" Then
                Exit For
            End If
        Next

        If strCmdStatus <> "Found" Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        NumCh = 0
        ' NumCh counts the chosen separator from two past the leader up to the first "$". It is
        ' reported as the bytes between explicit address fields.
        For i = startingfrom + 2 To intFileLength - 1
            If returnvalue(i) = ENDCH_LRC Then
                NumCh += 1
            ElseIf Chr(returnvalue(i)) = "$" Then
                Exit For
            End If
        Next

        blockSize_Dec = 0
        ' blockSize_Dec holds an index here, not a size: the position of the last closing byte, or
        ' 0 if there is none. It bounds the searches and counts below.
        For i = intFileLength - 1 To 1 Step -1
            If returnvalue(i) = 3 Or returnvalue(i) = 20 Then
                blockSize_Dec = i
                Exit For
            End If
        Next

        If blockSize_Dec = 0 Then
            strMessage = ""
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        ASCIIHex_sumcheck = ""
        ' The four characters after each "$S" past the closing byte form the sumcheck text. They
        ' are taken as they are, with no digit check.
        For i = blockSize_Dec To intFileLength - 1
            If returnvalue(i) = 36 Then    '$
                If returnvalue(i + 1) = 83 And intFileLength - 1 >= i + 5 Then    'S
                    For a2 = i + 2 To i + 5
                        ASCIIHex_sumcheck &= Chr(returnvalue(a2))
                    Next
                End If
            End If
        Next

        If ASCIIHex_sumcheck <> "" Then
            ASCIIHex_sumcheck = vbCrLf & "Sumcheck in File is Hex: " & ASCIIHex_sumcheck
        End If

        byteA = 0
        For i = blockSize_Dec - 1 To 0 Step -1
            If returnvalue(i) = 36 And returnvalue(i + 1) = 65 Then '$A
                byteA = i
                Exit For
            End If
        Next

        startaddress = ""
        ' The first address field is read from three past the leader up to the first comma or
        ' period, with no length limit.
        For i = startingfrom + 3 To intFileLength - 2
            If returnvalue(i) = 44 Or returnvalue(i) = 46 Then    ', or .
                a2 = i
                Exit For
            Else
                startaddress &= Chr(returnvalue(i))
            End If
        Next

        endaddress = ""
        If byteA <> 0 Then
            For i = byteA + 2 To byteA + 13
                If returnvalue(i) = 44 Or returnvalue(i) = 46 Then    ', or .
                    a2 = i
                    Exit For
                Else
                    endaddress &= Chr(returnvalue(i))
                End If
            Next
        Else
            ' Without a "$A" field, line breaks are removed from the span between leader and
            ' closing byte, the rest is halved at two hex characters per byte, and a third is
            ' taken off for the separators. reclen stays 0 on this path. Example: 3072 characters
            ' give 1536, less 512, which leaves 1024, hex "400". CInt rounds halves to even.
            afterbar_SOH = startingfrom
            afterbar_SOMAX = 0
            For i = afterbar_SOH To blockSize_Dec
                If returnvalue(i) = 10 Or returnvalue(i) = 13 Then
                    afterbar_SOMAX += 1
                End If
            Next

            ASCIIblockSize_Dec = blockSize_Dec - afterbar_SOH - afterbar_SOMAX
            ASCIIblockSize_Dec = CInt(ASCIIblockSize_Dec / 2)
            ASCIIblockSize_Dec = ASCIIblockSize_Dec - CInt(ASCIIblockSize_Dec / 3)
        End If

        If byteA <> 0 Then
            reclen = 0
            ' reclen counts separators after the last address field up to the closing byte, which
            ' are the data bytes of the final run.
            For i = a2 + 1 To blockSize_Dec
                If returnvalue(i) = ENDCH_LRC Then
                    reclen += 1
                End If
            Next

            If endaddress = "" Then
                strCmdStatus = "Not Found"
                Exit Sub
            End If

            Try
                ' The last address is read as hex, and a non-hex character throws, which rejects
                ' the file. Example: "7F8" plus 8 trailing separators gives 2048, hex "800".
                ASCIIblockSize_Dec = CType("&H" & endaddress, Integer)
            Catch ex As Exception
                strCmdStatus = "Not Found"
                Exit Sub
            End Try
        End If

        strMessage &= ASCIIHex_sumcheck
        byteF = ASCIIblockSize_Dec + reclen
        blocksize_Hex = Hex(byteF)
        strMessage &= vbCrLf
        ' Address lines are added only when their text was found.
        If startaddress <> "" Then
            strMessage = strMessage & vbCrLf & "First Address Field is [hex] " & startaddress
        End If
        If endaddress <> "" Then
            strMessage = strMessage & vbCrLf & "Last Address Field is [hex] " & endaddress
        End If

        strMessage = strMessage & vbCrLf & "Bytes between explicit AddressFields is [Dec]" & CStr(NumCh) & " [Hex]" & Hex(NumCh)
        strMessage = "Likely ASCII-Hex " & strMessage & vbCrLf & "Block Size is [Dec]" & CStr(byteF) & " [Hex]" & blocksize_Hex
        strMessage = strMessage & vbCrLf & EPROM_Type(blocksize_Hex)
        Beep2()
        MsgBox(strMessage, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)

    End Sub
    ''' <summary>
    ''' Tests for a binary layout with first byte 129 whose last nine bytes equal
    ''' HiSpeedBinary_Leadbyte. Bytes 2 and 3 give a big-endian block size, and bytes 4 to 7 give a
    ''' big-endian address offset.
    ''' </summary>
    Public Sub Check_HiSpeedBinary_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim blocksize As Integer
        Dim addroffset As Integer
        Dim HiSpeedBinary_Leadbyte() As Byte = {143, 144, 0, 2, 0, 0, 255, 254, 0}
        Dim outputsumcheck As String
        Dim outputaddr As String
        Dim strLevelType As String

        If returnvalue(0) <> 129 Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        ' Each of the last nine bytes is compared with the table entry at the same offset from the
        ' start of that tail. Any difference rejects the file.
        For addroffset = intFileLength - 9 To intFileLength - 1
            If returnvalue(addroffset) <> HiSpeedBinary_Leadbyte(addroffset - (intFileLength - 9)) Then
                strCmdStatus = "Not Found"
                Exit Sub
            End If
        Next

        ' Example: bytes 08 00 give 8 * 256 + 0 = 2048. A value of 4096 or more is replaced by an
        ' estimate from the file length: the number of whole 4105-byte groups after removing ten
        ' bytes, times 4096. Example: an 8220-byte file gives 8210 \ 4105 = 2, so 8192.
        blocksize = (returnvalue(2) * 256) + returnvalue(3)
        If blocksize < 4096 Then
            outputsumcheck = Hex(blocksize)
        Else
            blocksize = (((intFileLength - 1) - 9) \ 4105)
            blocksize = blocksize * 4096
        End If

        ' The four bytes are read with the most significant first. Example: 00 00 10 00 gives
        ' 4096.
        addroffset = (returnvalue(4) * 16777216) + (returnvalue(5) * 65536) + (returnvalue(6) * 256) + returnvalue(7)

        outputsumcheck = Hex(blocksize)
        outputaddr = Hex(addroffset)
        strLevelType = "Likely HiSpeed Binary (15) " & vbCrLf &
                       "Block Size is [Dec] " & CStr(blocksize) & "; [Hex]" & outputsumcheck
        strLevelType &= vbCrLf & "Address Offset is [Dec] " & CStr(addroffset) & "; [Hex]" &
            outputaddr
        strLevelType &= vbCrLf & EPROM_Type(outputsumcheck)

        Beep2()
        MsgBox(strLevelType, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
        strCmdStatus = "Found"
    End Sub
    ''' <summary>
    ''' Tests for a binary layout whose first byte is 127. The file length minus that byte must be a
    ''' size EPROM_Type recognises. Example: a 2049-byte file gives 2048, hex "800", which matches.
    ''' A 2050-byte file gives "802", and the routine ends without setting strCmdStatus or showing
    ''' anything.
    ''' </summary>
    Public Sub Check_StagBinaryRubout_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim blocksize As Integer

        blocksize = intFileLength - 1

        If returnvalue(0) <> 127 Then
            strCmdStatus = "Not Found"
            Exit Sub
        Else
            If InStr(EPROM_Type(Hex(blocksize)), "Uncertain") = 0 Then

                Dim outputsumcheck As String
                Dim strLevelType As String

                outputsumcheck = Hex(blocksize)
                strLevelType = "Likely Stag Binary Rubout (D) " & vbCrLf & "Block Size is [Dec] " & CStr(blocksize) & "; [Hex]" & outputsumcheck
                strLevelType &= vbCrLf & EPROM_Type(outputsumcheck)

                Beep2()
                MsgBox(strLevelType, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
                strCmdStatus = "Found"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Tests for a binary layout whose first byte is 1 and whose last ten bytes equal
    ''' StagBinary_LeadByte. Bytes 1 to 4 are read as a big-endian block size and bytes 5 to 8 as a
    ''' big-endian address offset.
    ''' </summary>
    Public Sub Check_StagBinary_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim addroffset As Integer
        Dim blocksize As Integer
        Dim StagBinary_LeadByte() As Byte = {1, 0, 0, 0, 0, 83, 84, 65, 71, 209}  'SOH NUL NUL NUL NUL S T A G
        Dim outputsumcheck As String
        Dim outputaddr As String
        Dim STR_MESSAGE As String

        If returnvalue(0) <> 1 Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        ' Each of the last ten bytes must equal the table entry at the same offset from the start
        ' of that tail.
        For addroffset = Math.Max(0, intFileLength - 10) To intFileLength - 1
            If returnvalue(addroffset) <> StagBinary_LeadByte(addroffset - (intFileLength - 10)) Then
                strCmdStatus = "Not Found"
                Exit Sub
            End If
        Next
        ' Example: bytes 00 00 08 00 give 2048, hex "800".
        blocksize = (returnvalue(1) * 16777216) + (returnvalue(2) * 65536) + (returnvalue(3) * 256) + returnvalue(4)
        addroffset = (returnvalue(5) * 16777216) + (returnvalue(6) * 65536) + (returnvalue(7) * 256) + returnvalue(8)
        outputsumcheck = Hex(blocksize)
        outputaddr = Hex(addroffset)
        STR_MESSAGE = "Likely Stag Binary (A) " & vbCrLf & "Block Size is [Dec] " & CStr(blocksize) & "; [Hex]" & outputsumcheck
        STR_MESSAGE = STR_MESSAGE & vbCrLf & "Address Offset is [Dec] " & CStr(addroffset) & "; [Hex]" & outputaddr
        STR_MESSAGE &= vbCrLf & EPROM_Type(outputsumcheck)

        Beep2()
        MsgBox(STR_MESSAGE, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
        strCmdStatus = "Found"
    End Sub
    ''' <summary>
    ''' Tests for a little-endian binary layout that is reported under two labels. It needs the byte
    ''' run 1, 0, 6, 0 starting within the last ten bytes and a 1, 0 pair starting in the first
    ''' eleven. The two bytes after that pair are the block size and the next two the address
    ''' offset, low byte first. The whole file length gives the reading for the second label.
    ''' </summary>
    Public Sub Check_StagDecBinary_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)

        Dim STR_MESSAGE As String = "Likely Stag Dec Binary [B], " & "or Absolute Binary [16]" & vbCrLf
        Dim i As Integer
        Dim j As Integer
        Dim blocksize As Integer = 0
        Dim outputsumcheck As String = ""
        Dim addroffset As Integer = 0
        Dim outputaddr As String = ""

        ' strCmdStatus also serves as the loop flag. It is set to "Not Found" first and changed to
        ' "Found" by each search that succeeds.
        strCmdStatus = "Not Found"
        For j = intFileLength - 4 To Math.Max(0, intFileLength - 10) Step -1
            If returnvalue(j) = 1 And returnvalue(j + 1) = 0 And returnvalue(j + 2) = 6 And returnvalue(j + 3) = 0 Then
                strCmdStatus = "Found"
                Exit For
            End If
        Next

        If strCmdStatus = "Not Found" Then
            Exit Sub
        Else
            strCmdStatus = "Not Found"

            For i = 0 To 10
                If returnvalue(i) = 1 AndAlso returnvalue(i + 1) = 0 Then
                    strCmdStatus = "Found"
                    Exit For
                End If
            Next

            If strCmdStatus = "Not Found" Then
                Exit Sub
            End If

            ' The low byte comes first. Example: bytes 00 08 after the pair give 8 * 256 + 0 =
            ' 2048, hex "800".
            blocksize = (returnvalue(i + 3) * 256) + returnvalue(i + 2)
            outputsumcheck = Hex(blocksize)
            addroffset = (returnvalue(i + 5) * 256) + returnvalue(i + 4)             'file is in lo-to-hi
            outputaddr = Hex(addroffset)
            STR_MESSAGE = STR_MESSAGE & vbCrLf & "[B} Address Offset: " & outputaddr

            STR_MESSAGE = STR_MESSAGE & vbCrLf & "Block Size is (Dec), " & CStr(blocksize) & " (Hex) " & outputsumcheck
            STR_MESSAGE &= vbCrLf & EPROM_Type(outputsumcheck) & vbCrLf

            ' The whole file length, in hex, is also checked as a device size, under the second
            ' label.
            STR_MESSAGE &= vbCrLf & "[16]: " & EPROM_Type(Hex(intFileLength))

            Beep2()
            MsgBox(STR_MESSAGE, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
            strCmdStatus = "Found"
        End If
    End Sub
    ''' <summary>
    ''' Tests for a layout whose leader holds only bytes 255, 10 and 13 and ends with a 255 followed
    ''' by 0. The data begin right after that pair. If the data length is a known device size, it is
    ''' reported with a sumcheck of the data. Otherwise the whole file is reported as absolute
    ''' binary.
    ''' </summary>
    Public Sub Check_DecBinary_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)

        Dim blocksize As Integer
        Dim addroffset As Integer = 0
        Dim DecBinaryOutput(0 To intFileLength - 1) As Byte
        Dim i As Integer
        Dim outputsumcheck As String
        Dim STR_MESSAGE As String
        Dim outputaddr As String

        ' Every byte before the pair must be 255, 10 or 13. The 0 itself is never tested, because
        ' the loop exits on the 255 that precedes it. The last byte has no successor, so no pair
        ' is looked for there.
        For i = 0 To intFileLength - 1

            If returnvalue(i) <> 255 And returnvalue(i) <> 10 And returnvalue(i) <> 13 Then
                '           10 = LF 13 = CR
                strCmdStatus = "Not Found"
                Exit Sub
            Else
                If i <> intFileLength - 1 Then
                    If returnvalue(i) = 255 AndAlso returnvalue(i + 1) = 0 Then
                        ' addroffset is the first data index. 0 cannot be a real result, since a
                        ' pair at index 0 already gives 2, so 0 marks "not found".
                        addroffset = i + 2
                        Exit For
                    End If
                End If
            End If

        Next i

        If addroffset = 0 Then
            strCmdStatus = "Not Found"
            Exit Sub

        Else

            ' DecBinaryOutput has the file's full length, so the slots past the copied data stay
            ' zero in what Sumcheck receives.
            For i = addroffset To intFileLength - 1
                DecBinaryOutput(i - addroffset) = returnvalue(i)
            Next i

            ' Example: a 2050-byte file with the pair at index 0 gives a data start of 2 and 2048
            ' data bytes, hex "800".
            blocksize = intFileLength - addroffset
            outputsumcheck = Hex(blocksize)


            outputaddr = EPROM_Type(outputsumcheck)
            If InStr(outputaddr, "Uncertain") = 0 Then
                STR_MESSAGE = "Likely Dec Binary [11]" & vbCrLf & "Block Size is (Dec), " & CStr(blocksize) & " (Hex) " & outputsumcheck
                STR_MESSAGE &= vbCrLf & outputaddr & vbCrLf & "Sumcheck = " & Sumcheck(DecBinaryOutput).ToString & vbCrLf
            Else
                ' In the fallback, the whole file length is checked against the device sizes and
                ' the whole array is summed.
                outputaddr = EPROM_Type(Hex(intFileLength))
                STR_MESSAGE = "Absolute Binary [16]" & vbCrLf & "Block Size is (Dec), " & CStr(intFileLength - 1) & " (Hex) " & Hex(intFileLength) & vbCrLf & "Sumcheck = " & Sumcheck(returnvalue).ToString & vbCrLf & outputaddr
            End If
            Beep2()

            MsgBox(STR_MESSAGE, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
            strCmdStatus = "Found"
        End If

    End Sub
    ''' <summary>
    ''' Accepts any input and reports the whole array: its length, taken from returnvalue.Length in
    ''' place of the passed value, is the block size, with a sumcheck over every byte. Example:
    ''' 32768 bytes give hex "8000". strCmdStatus is always set to "Found".
    ''' </summary>
    Public Sub Check_AbsoluteBinary(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim STR_MESSAGE As String = "Likely Absolute Binary [16]" & vbCrLf

        intFileLength = returnvalue.Length
        STR_MESSAGE = STR_MESSAGE & vbCrLf & "Sumcheck = " & Sumcheck(returnvalue).ToString & vbCrLf
        strCmdStatus = "Found"
        STR_MESSAGE &= vbCrLf
        STR_MESSAGE &= vbCrLf & "Block Size is [Dec]" & CStr(intFileLength) & " [Hex]" & Hex(intFileLength)

        STR_MESSAGE = STR_MESSAGE & vbCrLf & EPROM_Type(Hex(intFileLength))
        STR_MESSAGE &= vbCrLf & "Checksums will be displayed on Main / More screen"
        Beep2()
        MsgBox(STR_MESSAGE, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)

    End Sub
    ''' <summary>
    ''' Tests for a record-chain binary layout. The last byte must be 0, the first ten bytes must
    ''' equal HDR_AU, and a byte sum over the first record must match the byte after it. It then
    ''' walks the records by their length bytes, tracking the smallest and largest record and the
    ''' first and last start addresses. The block size is the last start address plus the last data
    ''' length.
    ''' </summary>
    Public Sub Check_HP64000_Binary(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim HDR_AU() As Byte
        Dim HDR As String
        Dim i As Integer
        Dim DL As Integer
        Dim byteY As Integer
        Dim DA As Integer
        Dim DLdec As Integer
        Dim BS_hex As String
        Dim SA_DEC As Integer
        Dim SA_hex As String
        Dim record_dec As Integer
        Dim min_record_dec As Integer = 0
        Dim max_record_dec As Integer = 0
        Dim min_record_hex As String
        Dim max_record_hex As String
        Dim intBlockSize As Integer
        Dim TA_DEC As Integer
        Dim TA_hex As String


        HDR = "Likely HP 64000 Absolute Binary [89]" & vbCrLf
        intFileLength = returnvalue.Length

        If returnvalue(intFileLength - 1) <> 0 Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        HDR_AU = New Byte() {4, 0, 8, 0, 8, 0, 0, 0, 0, 16}

        For i = 0 To 9
            If returnvalue(i) <> HDR_AU(i) Then
                strCmdStatus = "Not Found"
                Exit Sub
            End If
        Next
        'find Device from file Segment
        DL = returnvalue(10) * 2

        ' Byte 10 gives the first record's length in two-byte units, so DL is its byte count. The
        ' sum of those DL bytes from index 11, kept modulo 256, must equal the byte right after
        ' them. Example: a length byte of 4 covers bytes 11 to 18, and byte 19 must hold their sum
        ' modulo 256.
        DA = 0
        byteY = 0
        For i = 11 To 11 + DL - 1
            byteY += returnvalue(i)
            If byteY > 255 Then
                byteY -= 256
            End If
            If i = 13 Then
                DA += returnvalue(i) * 256
            End If
            If i = 14 Then
                DA += returnvalue(i)
            End If
            If i = 15 Then
                DA += returnvalue(i) * 16777216
            End If
            If i = 16 Then
                DA += returnvalue(i) * 65536
            End If
        Next
        BS_hex = Hex(byteY)

        ' After the For loop, i is one past the last summed byte, so this compares with the byte
        ' that follows them.
        If byteY <> returnvalue(i) Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        SA_DEC = 0
        DLdec = 0
        record_dec = 0
        min_record_dec = 0
        max_record_dec = 0
        TA_DEC = 0

        ' The walk starts at byte 10 and ends at a length byte of 0. Each length byte times two is
        ' the record's size. The two bytes after it are a big-endian data length, and the next
        ' four are the start address with its two 16-bit halves swapped. Setting i here plus the
        ' For step moves to i + size + 2, the next length byte.
        For i = 10 To intFileLength - 1
            If returnvalue(i) = 0 Then Exit For
            record_dec = returnvalue(i) * 2
            If record_dec > max_record_dec Then max_record_dec = record_dec
            ' The first record seeds the minimum, so the initial value of 0 never wins.
            If i = 10 Then
                min_record_dec = record_dec
            ElseIf record_dec < min_record_dec Then
                min_record_dec = record_dec
            End If
            SA_DEC = 0
            DLdec = 0
            SA_DEC += (returnvalue(i + 3) * 256)
            SA_DEC += returnvalue(i + 4)
            SA_DEC += (returnvalue(i + 5) * 16777216)
            SA_DEC += (returnvalue(i + 6) * 65536)
            ' TA_DEC keeps the first record's address. SA_DEC and DLdec are overwritten on each
            ' pass, so after the loop they describe the last record.
            If i = 10 Then TA_DEC = SA_DEC
            DLdec += (returnvalue(i + 1) * 256)
            DLdec += returnvalue(i + 2)
            i = (i + record_dec) + 1
        Next

        strCmdStatus = "Found"

        ' Example: a last record at 07F0 with 16 data bytes gives 2032 + 16 = 2048, hex "800".
        intBlockSize = SA_DEC + DLdec
        TA_hex = Hex(intBlockSize)
        max_record_hex = Hex(max_record_dec)
        min_record_hex = Hex(min_record_dec)
        SA_hex = Hex(TA_DEC).PadLeft(2, "0"c)

        HDR &= vbCrLf
        HDR &= vbCrLf & "Start Address is [Dec]" & CStr(TA_DEC) & " [Hex]" & SA_hex
        HDR &= vbCrLf & "Min record size is [Dec]" & CStr(min_record_dec) & " [Hex]" & min_record_hex
        HDR &= vbCrLf & "Max record size is [Dec]" & CStr(max_record_dec) & " [Hex]" & max_record_hex
        HDR &= vbCrLf & "Block Size is [Dec]" & CStr(intBlockSize) & " [Hex]" & TA_hex
        HDR &= vbCrLf & EPROM_Type(TA_hex)
        Beep2()
        MsgBox(HDR, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
    End Sub
    ''' <summary>
    ''' Tests for a percent-record hex layout. In each record, the two characters after "%" are a
    ''' hex length, the character at +3 is the type, and the digit at +6 is the address width. An
    ''' end record of type "8" is looked for, and a note is added if it is missing. The first type
    ''' "6" record gives the start address, the last one gives the last address and length, and the
    ''' block size is that address plus the last record's data length.
    ''' </summary>
    Public Sub Check_ExtTEKHEx_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim STR_START_TEK As String = ""
        Dim STR_PHEADER As String = ""
        Dim Reclen As Integer = 0
        Dim ENDOF As Boolean = True
        Dim Total As Integer
        Dim blockSize_Dec As Integer
        Dim STR_END_PHEADER As String = ""
        Dim strRecStart As String
        Dim TIF_LEN_HEX As String
        Dim PHEADER As Integer
        Dim TA_DEC As Integer
        Dim TIF_LEN As Integer
        Dim blocksize As Integer
        Dim i As Integer
        Dim byteY As Integer

        strCmdStatus = "Not Found"

        Dim startingfrom As Integer

        startingfrom = 0
        byteY = 0

        For i = intFileLength - 4 To 1 Step -1
            If Chr(returnvalue(i)) = "%" And Chr(returnvalue(i + 3)) = "8" Then
                strCmdStatus = "Found"
                STR_START_TEK = "Likely Extended Tektronix Hex [94]"
                startingfrom = i
                Exit For
            End If
        Next

        ' With no end record, the backward search for the last data record starts six bytes before
        ' the end, and the message later gets a note with a sample end record.
        If strCmdStatus <> "Found" Then
            ENDOF = False
            startingfrom = intFileLength - 6
            strCmdStatus = "Found"
        End If

        blocksize = 0
        STR_PHEADER = ""
        PHEADER = 0
        strRecStart = ""
        TIF_LEN_HEX = ""

        Try
            For i = 0 To intFileLength - 1
                ' The first type "6" record supplies the length text STR_END_PHEADER, the address
                ' width PHEADER and the address characters that follow the width digit.
                If Chr(returnvalue(i)) = "%" And Chr(returnvalue(i + 3)) = "6" Then
                    STR_END_PHEADER = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2))
                    PHEADER = Val(Chr(returnvalue(i + 6)))
                    For byteY = 1 To PHEADER
                        STR_PHEADER &= Chr(returnvalue(i + 6 + byteY))
                    Next
                    Exit For
                End If
            Next
        Catch ex As Exception
            strCmdStatus = "Not Found"
            Exit Sub
        End Try

        strRecStart = ""
        TIF_LEN_HEX = ""
        Try
            For i = startingfrom - 1 To 1 Step -1
                If Chr(returnvalue(i)) = "%" And Chr(returnvalue(i + 3)) = "6" Then
                    ' The width digit is read as hex, and 0 stands for 16.
                    blockSize_Dec = CInt("&H" & Chr(returnvalue(i + 6)))
                    If blockSize_Dec = 0 Then
                        blockSize_Dec = 16
                    End If
                    TIF_LEN_HEX = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2))
                    startingfrom = i
                    Exit For
                End If
            Next
        Catch ex As Exception
            strCmdStatus = "Not Found"
            Exit Sub
        End Try

        strRecStart = ""

        ' strRecStart is the last data record's address, blockSize_Dec characters long, starting
        ' after the width digit.
        For i = startingfrom + 7 To startingfrom + 7 + blockSize_Dec - 1
            strRecStart &= Chr(returnvalue(i))
        Next

        If strRecStart = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        Try
            TA_DEC = CInt("&H" & strRecStart)
        Catch ex As Exception
            strCmdStatus = "Not Found"
            Exit Sub
        End Try

        If strCmdStatus <> "Not Found" Then
            STR_START_TEK = "Likely Extended Tektronix Hex [94]"
        End If

        TA_DEC = CInt("&H" & strRecStart)
        Reclen = CInt("&H" & STR_END_PHEADER)
        TIF_LEN = CInt("&H" & TIF_LEN_HEX)

        ' The length counts every character after the "%". Removing two length, one type, two
        ' checksum and one width characters, plus the address width, leaves the data characters,
        ' and halving gives bytes. Example: length 2E (46) with a 4-digit address gives (46 - 6 -
        ' 4) / 2 = 18.
        Reclen = CInt((Reclen - 2 - 1 - 2 - 1 - PHEADER) / 2)
        TIF_LEN = CInt((TIF_LEN - 2 - 1 - 2 - 1 - blockSize_Dec) / 2)
        ' Example: a last address of 07EE (2030) plus 18 data bytes gives 2048, hex "800".
        Total = TA_DEC + TIF_LEN
        TIF_LEN_HEX = Hex(Reclen)
        STR_END_PHEADER = Hex(Total)

        STR_START_TEK &= vbCrLf

        ' The first record's address gives the start/load address, and Convert.ToInt32 throws on
        ' empty or non-hex text.
        blocksize = Convert.ToInt32(STR_PHEADER, 16)

        STR_START_TEK &= vbCrLf & "Start/Load Address is [Dec]" & CStr(blocksize) & " [Hex]" & Hex(blocksize)
        STR_START_TEK &= vbCrLf & "Record Size is [Dec]" & CStr(Reclen) & " [Hex]" & TIF_LEN_HEX
        STR_START_TEK &= vbCrLf & "Block Size is [Dec]" & CStr(Total) & " [Hex]" & STR_END_PHEADER

        STR_START_TEK &= vbCrLf & EPROM_Type(STR_END_PHEADER)
        If ENDOF = False Then
            STR_START_TEK &= vbCrLf & vbCrLf & "NOTE: End-of-File Record is missing:"
            STR_START_TEK &= vbCrLf & "%0781010"
        End If

        Beep2()
        MsgBox(STR_START_TEK, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
    End Sub
    ''' <summary>
    ''' Tests for a slash-record hex layout. The last "/" with "0" at +5 and +6 is taken as the end
    ''' record, and the "/" before it as the last data record: four address characters, then two
    ''' count characters. Their sum is the block size. The first "/" in the first 21 bytes supplies
    ''' the start address and the usual record size.
    ''' </summary>
    Public Sub Check_TEKHEx_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim TEK_TEXT As String = ""
        Dim TIF_LEN As String = ""
        Dim TIF_LEN_hex As String = ""
        Dim TIF_LEN_dec As Integer = 0
        Dim intReclen_dec As Integer = 0
        Dim Total As Integer
        Dim blockSize_Dec As Integer
        Dim TA_DEC As Integer
        Dim Reclen As Integer
        Dim TEK_HEX As String
        Dim TEK_END_TEXT As String
        Dim strRecStart As String
        Dim i As Integer
        Dim j As Integer
        Dim q As Integer

        Dim ENDOF As Boolean = True
        Dim startingfrom As Integer

        strCmdStatus = "Not Found"
        startingfrom = 0
        For i = intFileLength - 7 To 1 Step -1
            If Chr(returnvalue(i)) = "/" And _
               Chr(returnvalue(i + 5)) = "0" And _
               Chr(returnvalue(i + 6)) = "0" Then
                strCmdStatus = "Found"
                TEK_TEXT = "Likely Tektronix Hex [86]"
                startingfrom = i
                Exit For
            End If
        Next

        ' With no end record, the search for the last data record starts six bytes before the end,
        ' and the message later gets a note with a sample end record.
        If strCmdStatus = "Not Found" Then
            ENDOF = False
            startingfrom = intFileLength - 6
            strCmdStatus = "Found"
        End If

        TEK_HEX = ""
        TEK_END_TEXT = ""
        ' The first "/" found scanning back from the end record is taken as the last data record.
        For i = startingfrom - 1 To 1 Step -1
            If Chr(returnvalue(i)) = "/" Then
                TEK_HEX = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2)) & Chr(returnvalue(i + 3)) & Chr(returnvalue(i + 4))
                TEK_END_TEXT = Chr(returnvalue(i + 5)) & Chr(returnvalue(i + 6))
                Exit For
            End If
        Next

        blockSize_Dec = 0
        strRecStart = ""

        ' q caps the search for the first record at index 20, or at the last index in a shorter
        ' file.
        q = 20
        If intFileLength - 1 < q Then q = intFileLength - 1 'just in case it is less than 20 bytes total

        For j = 0 To q
            If Chr(returnvalue(j)) = "/" Then
                strRecStart = Chr(returnvalue(j + 1)) & Chr(returnvalue(j + 2)) & Chr(returnvalue(j + 3)) & Chr(returnvalue(j + 4))
                TIF_LEN = Chr(returnvalue(j + 5)) & Chr(returnvalue(j + 6))
                Try
                    intReclen_dec = CInt("&H" & TIF_LEN)
                Catch ex As Exception
                    strCmdStatus = "Not Found"
                    Exit Sub
                End Try

                Exit For

            End If
        Next

        ' A For loop that finishes without Exit For leaves j at q + 1, which here means no "/" was
        ' found.
        If j = q + 1 Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        If TEK_HEX = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        Try
            TA_DEC = CInt("&H" & TEK_HEX)
        Catch ex As Exception
            strCmdStatus = "Not Found"
            Exit Sub
        End Try

        If strCmdStatus <> "Not Found" Then
            TEK_TEXT = "Likely Tektronix Hex [86]"
        End If

        Reclen = CInt("&H" & TEK_END_TEXT)
        TIF_LEN_hex = TEK_END_TEXT
        TIF_LEN_dec = CInt("&H" & TIF_LEN_hex)

        ' Example: a last address of 07F0 with count 10 (16) gives 2048, hex "800".
        Total = TA_DEC + Reclen
        TEK_HEX = Hex(Total)

        TEK_TEXT &= vbCrLf
        ' The start/load address comes from the first record.
        blockSize_Dec = Convert.ToInt32(strRecStart, 16)

        TEK_TEXT &= vbCrLf & "Start/Load Address is [Dec]" & CStr(blockSize_Dec) & " [Hex]" & Hex(blockSize_Dec)
        TEK_TEXT &= vbCrLf & "Most records size are [Dec]" & CStr(intReclen_dec) & " [Hex]" & Hex(intReclen_dec)
        TEK_TEXT &= vbCrLf & "Last record size is [Dec]" & CStr(TIF_LEN_dec) & " [Hex]" & Hex(TIF_LEN_dec)

        TEK_TEXT &= vbCrLf & "Block Size is [Dec]" & CStr(Total) & " [Hex]" & TEK_HEX
        TEK_TEXT &= vbCrLf & EPROM_Type(TEK_HEX)
        If ENDOF = False Then
            TEK_TEXT &= vbCrLf & vbCrLf & "NOTE: End-of-File Record is missing:"
            TEK_TEXT &= vbCrLf & "/00000000"
        End If

        Beep2()
        MsgBox(TEK_TEXT, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
    End Sub
    ''' <summary>
    ''' Tests for a semicolon-record hex layout. It looks in the last 20 bytes for ";00" as the end
    ''' record, then for the last ";" at least seven bytes before it, which holds two count
    ''' characters and then four address characters. The block size is that address plus its count
    ''' minus the start address of the first ";" in the first 21 bytes.
    ''' </summary>
    Public Sub Check_MOSTech_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim TEK_TEXT As String = ""
        Dim TEK_HEX As String = ""
        Dim TIF_LEN_HEX As String = ""
        Dim TIF_LEN As Integer = 0
        Dim Tekreclen As Integer = 0
        Dim Reclen As Integer = 0
        Dim Total As Integer
        Dim blockSize_Dec As Integer
        Dim TEK_END_TEXT As String
        Dim ENDOF As Boolean = True
        Dim drop_dash As String = ""
        Dim check_mostech_sumcheck As Integer
        Dim strRecStart As String
        Dim STR_FILTER As String
        Dim i As Integer
        Dim k As Integer

        i = 0
        check_mostech_sumcheck = 0

        ' The scan runs from three before the end down to twenty before it. check_mostech_sumcheck
        ' stays 0 when no end record is found.
        For i = intFileLength - 3 To intFileLength - 20 Step -1
            'SEMICOLON 59DEC 3B
            If Chr(returnvalue(i)) = ";" And _
               Chr(returnvalue(i + 1)) = "0" And _
               Chr(returnvalue(i + 2)) = "0" Then
                strCmdStatus = "Found"
                TEK_TEXT = "Likely MOS Technology [81]"
                check_mostech_sumcheck = i
                Exit For
            End If
        Next

        If check_mostech_sumcheck = 0 Then
            ENDOF = False
            ' Without an end record, the backward search starts seven bytes before the end of the
            ' file.
            check_mostech_sumcheck = intFileLength
        End If

        TEK_HEX = ""
        TEK_END_TEXT = ""
        For i = check_mostech_sumcheck - 7 To 1 Step -1
            If Chr(returnvalue(i)) = ";" Then
                TEK_END_TEXT = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2))
                TEK_HEX = Chr(returnvalue(i + 3)) & Chr(returnvalue(i + 4)) & Chr(returnvalue(i + 5)) & Chr(returnvalue(i + 6))
                Exit For
            End If
        Next

        If TEK_HEX = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        strCmdStatus = "Found"
        TEK_TEXT = "Likely MOS Technology [81]"

        Try
            Tekreclen = CInt("&H" & TEK_HEX)
        Catch ex As Exception
            strCmdStatus = "Not Found"
            Exit Sub
        End Try
        strRecStart = ""

        Dim byte_0 As Integer

        byte_0 = 0
        ' A For loop that ends without finding ";" leaves i at 21.
        For i = 0 To 20
            If Chr(returnvalue(i)) = ";" Then
                Exit For
            End If
        Next

        If i = 21 Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        For k = i + 3 To i + 6
            strRecStart = (strRecStart & Chr(returnvalue(k)))
        Next
        byte_0 = Convert.ToInt32(strRecStart, 16)
        drop_dash = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2))
        Reclen = CInt("&H" & drop_dash)
        ' Example: start 0000 and a last record at 07F0 with count 10 (16) give 2032 + 16 - 0 =
        ' 2048, hex "800".
        blockSize_Dec = CInt("&H" & TEK_END_TEXT) - (byte_0)
        TIF_LEN_HEX = TEK_END_TEXT
        TIF_LEN = CInt("&H" & TIF_LEN_HEX)

        Total = Tekreclen + blockSize_Dec

        STR_FILTER = Hex(Total)

        TEK_TEXT &= vbCrLf
        TEK_TEXT &= vbCrLf & "Start/Load Address is [Dec]" & CStr(byte_0) & " [Hex]" & Hex(byte_0)
        TEK_TEXT &= vbCrLf & "Most records size are [Dec]" & CStr(Reclen) & " [Hex]" & Hex(Reclen)
        TEK_TEXT &= vbCrLf & "Last record size is [Dec]" & CStr(TIF_LEN) & " [Hex]" & Hex(TIF_LEN)
        TEK_TEXT &= vbCrLf & "Block Size is [Dec]" & CStr(Total) & " [Hex]" & STR_FILTER
        TEK_TEXT &= vbCrLf & EPROM_Type(STR_FILTER)
        If ENDOF = False Then
            Dim end_hex As Integer = 0
            Dim strLOC As String = ""

            ' The suggested end record carries the block size divided by the first record's count,
            ' as four hex digits written twice. Example: 2048 / 16 = 128 gives ";00" followed by
            ' "0080" twice.
            end_hex = CType((Total / Reclen), Integer)
            strLOC = Hex(end_hex).PadLeft(4, "0"c)
            TEK_TEXT &= vbCrLf & vbCrLf & "NOTE: End-of-File Record is missing:"
            TEK_TEXT &= (vbCrLf & ";00" & strLOC & strLOC)
        End If

        Beep2()
        MsgBox(TEK_TEXT, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)

    End Sub
    ''' <summary>
    ''' Tests for a colon-record layout checked by a rotate-and-XOR sum. The first byte that is not
    ''' a line break must be ":", and its record's computed sum must equal the two characters after
    ''' its data; otherwise the routine returns with "Not Found" and shows nothing. The last data
    ''' record before the end record gives an address and count whose sum is the block size.
    ''' </summary>
    Public Sub Check_Signetics_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim TEK_TEXT As String = "Likely Signetics [85]"
        Dim TEK_HEADER As String = ""
        Dim TEK_HEX As String = ""
        Dim Total_Hex As String
        Dim Tekreclen As Integer = 0
        Dim TotalLRC As Integer = 0
        Dim Total As Integer
        Dim blockSize_Dec As Integer
        Dim intRecLen_Dec As Integer
        Dim TEK_END_TEXT As String
        Dim i As Integer
        Dim k As Integer = 0
        Dim l As Integer
        Dim check_sig_xSumcheck As Integer

        i = 0
        k = 0
        strCmdStatus = "Not Found"

        ' Leading LF and CR bytes are skipped before the ":" test.
        Do While returnvalue(i) = 10 OrElse returnvalue(i) = 13    'skip leading LF / CR
            i += 1
        Loop

        If Chr(returnvalue(i)) = ":" Then
            ' The characters at +5 and +6 are the data byte count. Doubled, it is the number of
            ' hex characters of data starting at +9.
            TEK_HEX = Chr(returnvalue(i + 5)) & Chr(returnvalue(i + 6))
            intRecLen_Dec = CInt("&H" & TEK_HEX) * 2
            TEK_HEADER = TEK_HEX

            ' For each data byte the routine XORs it into the running value, shifts left by one,
            ' and folds a carry above 255 back in as +1, which is an 8-bit rotate left. Example:
            ' 80 hex XOR 00 shifted gives 100 hex, folded to 01.
            For k = i + 9 To ((i + 9) + intRecLen_Dec - 2) Step 2
                TEK_HEX = Chr(returnvalue(k)) & Chr(returnvalue(k + 1))
                l = CInt("&H" & TEK_HEX)
                TotalLRC = TotalLRC Xor l
                TotalLRC <<= 1
                If TotalLRC > 255 Then
                    TotalLRC = TotalLRC - 256 + 1
                End If
            Next
            If TotalLRC > 255 Then
                TotalLRC = TotalLRC - 256 + 1
            End If
            ' After the Step 2 loop, k is one step past the last data pair, so these two
            ' characters are the stored sum.
            TEK_HEX = Chr(returnvalue(k)) & Chr(returnvalue(k + 1))
            l = CInt("&H" & TEK_HEX)

            If l <> TotalLRC Then
                strCmdStatus = "Not Found"
                Exit Sub
            End If

            ' The loop never exits early, so the lowest matching index, the earliest ":" from
            ' index 1 with "00" at +5 and +6, becomes the end record.
            For i = intFileLength - 7 To 1 Step -1
                If Chr(returnvalue(i)) = ":" _
                    And Chr(returnvalue(i + 5)) = "0" _
                    And Chr(returnvalue(i + 6)) = "0" Then
                    strCmdStatus = "Found"
                    check_sig_xSumcheck = i
                End If
            Next

            TEK_END_TEXT = ""
            TEK_HEX = ""

            For i = check_sig_xSumcheck - 1 To 1 Step -1
                If Chr(returnvalue(i)) = ":" Then
                    TEK_END_TEXT = Chr(returnvalue(i + 5)) & Chr(returnvalue(i + 6))
                    TEK_HEX = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2)) & Chr(returnvalue(i + 3)) & Chr(returnvalue(i + 4))
                    Exit For
                End If
            Next

            If TEK_HEX = "" Then
                strCmdStatus = "Not Found"
                Exit Sub
            End If

            Try
                Tekreclen = CInt("&H" & TEK_HEX)
            Catch ex As Exception
                strCmdStatus = "Not Found"
                Exit Sub
            End Try

            ' The count is halved back to data bytes for the message.
            intRecLen_Dec = intRecLen_Dec \ 2
            blockSize_Dec = CInt("&H" & TEK_END_TEXT)

            ' Example: a last address of 07F0 with count 10 (16) gives 2048, hex "800".
            Total = Tekreclen + blockSize_Dec
            Total_Hex = Hex(Total)

            TEK_TEXT &= vbCrLf
            TEK_TEXT &= vbCrLf & "Data bytes/record: [Dec] " & CStr(intRecLen_Dec) & ", [Hex] " & TEK_HEADER
            TEK_TEXT &= vbCrLf & "Block Size: [Dec] " & CStr(Total) & ", [Hex] " & Total_Hex
            TEK_TEXT &= vbCrLf & EPROM_Type(Total_Hex)
            Beep2()
            MsgBox(TEK_TEXT, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
        End If

    End Sub
    ''' <summary>
    ''' Tests for a colon-record hex layout. It checks whether the last ":" at least eleven bytes
    ''' before the end begins ":00000001FF". It picks the variant from the record types present,
    ''' with 04 over 02 over 00. The block size is the last data address plus its length, plus any
    ''' segment or linear base found before it, minus the first data address.
    ''' </summary>
    Public Sub Check_Intel_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim startingfrom As Integer
        Dim largestblocks As Integer
        Dim lastreclen As Integer
        Dim lastreclen_2 As Integer
        Dim lastaddr As Integer
        Dim segaddr As Integer
        Dim linaddr As Integer
        Dim startaddr_dec As Integer
        Dim formula As Integer
        Dim totalnumbers As Integer
        Dim i As Integer = 0
        Dim a As Integer
        Dim a2 As Integer
        Dim myDataRecord As Boolean
        Dim mySegmentRecord As Boolean
        Dim myLinearRecord As Boolean
        Dim myEndOfFilesumcheck As Boolean
        Dim strEOFRecord As String
        Dim intel_blocktype As String = ""
        Dim s_firstcap As String = ""
        Dim strRecType As String
        Dim startaddr_hex As String
        Dim lastaddr_hex As String
        Dim lastreclen_hex As String
        Dim segaddr_hex As String
        Dim linaddr_hex As String
        Dim formula_hex As String

        strEOFRecord = ":00000001FF"
        intel_blocktype = "Likely Intel"
        totalnumbers = 0

        largestblocks = 0
        myEndOfFilesumcheck = True
        strCmdStatus = "Not Found"

        ' a is 1 when the file starts with CR. It moves the assumed end-record position used when
        ' that record does not match.
        If returnvalue(0) = 13 Then
            a = 1
        Else
            a = 0
        End If

        For i = intFileLength - 1 - 10 To 1 Step -1    'look for the End-of-File record
            If Chr(returnvalue(i)) = ":" Then
                ' The eleven characters from that ":" are compared with strEOFRecord one by one.
                ' On the first mismatch the end is assumed to lie ten bytes (plus a) before the
                ' end of the file.
                For a2 = i To i + 10
                    If Chr(returnvalue(a2)) = strEOFRecord(totalnumbers) Then
                        totalnumbers += 1
                    Else
                        myEndOfFilesumcheck = False
                        startingfrom = intFileLength - a - 10
                        Exit For
                    End If
                Next

                strCmdStatus = "Found"
                If myEndOfFilesumcheck Then
                    startingfrom = i
                End If
                Exit For
            End If
        Next

        strRecType = ""
        segaddr_hex = "0"
        segaddr = 0
        linaddr_hex = "0"
        linaddr = 0
        myLinearRecord = False
        mySegmentRecord = False
        myDataRecord = False

        ' The record type is the two characters at +7 and +8. A 04 stops the scan at once, so it
        ' outranks any other type, and 02 outranks 00 in the choice below.
        For i = 0 To intFileLength - 1
            If Chr(returnvalue(i)) = ":" AndAlso i < intFileLength - 10 Then
                strRecType = Chr(returnvalue(i + 7)) & Chr(returnvalue(i + 8))
                If strRecType = "00" Then
                    myDataRecord = True
                ElseIf strRecType = "02" Then
                    mySegmentRecord = True
                ElseIf strRecType = "04" Then
                    myLinearRecord = True
                    Exit For
                End If
            End If
        Next i

        If myLinearRecord Then
            intel_blocktype = "Likely Intel Hex-32 [99]"
        ElseIf mySegmentRecord Then
            intel_blocktype = "Likely Intel MCS-86 [88]"
        ElseIf myDataRecord Then
            intel_blocktype = "Likely Intel Intellec 8/MDS [83]"
        Else
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        startaddr_hex = ""
        startaddr_dec = 0
        ' The first data record within the first 257 bytes gives the usual record length (+1 and
        ' +2) and the start address (+3 to +6).
        For i = 0 To 256
            If Chr(returnvalue(i)) = ":" AndAlso Chr(returnvalue(i + 7)) = "0" AndAlso Chr(returnvalue(i + 8)) = "0" Then
                s_firstcap = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2))
                largestblocks = CInt("&H" & s_firstcap)
                startaddr_hex = Chr(returnvalue(i + 3)) & Chr(returnvalue(i + 4)) & Chr(returnvalue(i + 5)) & Chr(returnvalue(i + 6))
                startaddr_dec = Convert.ToInt32(startaddr_hex, 16)
                Exit For
            End If
        Next

        If startaddr_hex = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        lastaddr_hex = ""
        lastreclen_hex = ""
        lastreclen = 0

        ' The last data record is searched for within the 356 bytes before the end record.
        For i = startingfrom - 1 To startingfrom - 356 Step -1    'last data record
            If Chr(returnvalue(i)) = ":" _
                And Chr(returnvalue(i + 7)) = "0" _
                And Chr(returnvalue(i + 8)) = "0" Then
                lastreclen_hex = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2))
                lastreclen = Convert.ToInt32(lastreclen_hex, 16)
                lastaddr_hex = Chr(returnvalue(i + 3)) & Chr(returnvalue(i + 4)) & Chr(returnvalue(i + 5)) & Chr(returnvalue(i + 6))
                startingfrom = i
                Exit For
            End If
        Next

        If lastaddr_hex = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        ' The segment base is the four hex digits of the last 02 record before the last data
        ' record, with a 0 appended, so it is multiplied by 16. Example: "1000" becomes 10000 hex.
        For i = startingfrom - 1 To 1 Step -1    'segment address record
            If Chr(returnvalue(i)) = ":" _
                And Chr(returnvalue(i + 7)) = "0" _
                And Chr(returnvalue(i + 8)) = "2" Then
                segaddr_hex = Chr(returnvalue(i + 9)) & Chr(returnvalue(i + 10)) & Chr(returnvalue(i + 11)) & Chr(returnvalue(i + 12)) & "0"
                startingfrom = i
                Exit For
            End If
        Next

        ' The linear base comes from the last 04 record before that point, with four zeros
        ' appended, so it is multiplied by 65536.
        For i = startingfrom - 1 To 1 Step -1    'linear address record
            If Chr(returnvalue(i)) = ":" _
                And Chr(returnvalue(i + 7)) = "0" _
                And Chr(returnvalue(i + 8)) = "4" Then
                linaddr_hex = Chr(returnvalue(i + 9)) & Chr(returnvalue(i + 10)) & Chr(returnvalue(i + 11)) & Chr(returnvalue(i + 12)) & "0000"
                Exit For
            End If
        Next

        Try
            lastaddr = CInt("&H" & lastaddr_hex)
            segaddr = CInt("&H" & segaddr_hex)
            linaddr = CInt("&H" & linaddr_hex)
            lastreclen_2 = CInt("&H" & lastreclen_hex)
        Catch ex As Exception
            strCmdStatus = "Not Found"
            Exit Sub
        End Try

        ' Example: a first data address of 0000 and a last data record at 07F0 with length 10
        ' (16), with no bases, give 2032 + 16 = 2048, hex "800".
        formula = lastaddr + lastreclen_2 + segaddr + linaddr - startaddr_dec
        formula_hex = Hex(formula)

        intel_blocktype &= vbCrLf
        intel_blocktype = intel_blocktype & vbCrLf & "Start/Load Address is [Dec]" & CStr(startaddr_dec) & " [Hex]" & startaddr_hex
        intel_blocktype = intel_blocktype & vbCrLf & "Most records size is [Dec]" & CStr(largestblocks) & " [Hex]" & Hex(largestblocks)
        intel_blocktype = intel_blocktype & vbCrLf & "Last record size is [Dec]" & CStr(lastreclen) & " [Hex]" & Hex(lastreclen)
        intel_blocktype = intel_blocktype & vbCrLf & "Block Size is [Dec]" & CStr(formula) & " [Hex]" & formula_hex
        intel_blocktype = intel_blocktype & vbCrLf & EPROM_Type(formula_hex)

        If myEndOfFilesumcheck = False Then
            intel_blocktype &= vbCrLf & vbCrLf & "NOTE: End-of-File Record is missing:"
            intel_blocktype &= vbCrLf & ":00000001FF"
        End If

        Beep2()
        MsgBox(intel_blocktype, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
    End Sub
    ''' <summary>
    ''' Tests for a line layout of four characters, byte 32, eight "0" or "1" characters and byte
    ''' 13. A byte 2 before the first such line must come with a byte 3 in the last five bytes, and
    ''' its absence must come with no byte 3; any other pairing rejects the file. The four leading
    ''' characters of a line near the end, read as a number plus one, give the block size.
    ''' </summary>
    Public Sub Check_Spectrum_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim intBlockSize_Dec As Integer = 0
        Dim bFoundETX As Boolean
        Dim blockSize_Hex As String = ""
        Dim strMessage As String = ""
        Dim startingfrom As Integer
        Dim i As Integer
        Dim j As Integer

        bFoundETX = False
        strCmdStatus = "Not Found"

        For i = 0 To intFileLength - 20
            If returnvalue(i + 4) = 32 AndAlso returnvalue(i + 13) = 13 Then
                startingfrom = i
                ' Each passing character sets "Found". A character that is not "0" or "1" resets
                ' it and ends the inner loop, so only a fully binary field leaves "Found".
                For j = i + 5 To i + 12
                    If Chr(returnvalue(j)) = "0" Or Chr(returnvalue(j)) = "1" Then
                        strCmdStatus = "Found"
                    Else
                        strCmdStatus = "Not Found"
                        Exit For
                    End If
                Next
            End If
            If strCmdStatus = "Found" Then
                Exit For
            End If
        Next

        If strCmdStatus = "Not Found" Then
            Exit Sub
        End If
        If startingfrom > 0 Then
            If returnvalue(startingfrom - 1) = 2 Then
                strMessage = "Likely Spectrum STX [12]"
            Else
                strMessage = "Likely Spectrum NOSTX [13]"
            End If
        Else 'startingfrom = 0: no STX
            strMessage = "Likely Spectrum NOSTX [13]"
        End If

        For i = intFileLength - 1 To intFileLength - 5 Step -1
            If returnvalue(i) = 3 Then    'ETX
                bFoundETX = True
                Exit For
            Else
                bFoundETX = False
            End If
        Next

        ' These branches enforce the pairing: an STX label needs the byte 3 and a NOSTX label must
        ' not have it.
        If bFoundETX And strMessage <> "Likely Spectrum STX [12]" Then
            strCmdStatus = "Not Found"
            Exit Sub
        ElseIf Not bFoundETX And strMessage <> "Likely Spectrum NOSTX [13]" Then
            strCmdStatus = "Not Found"
            Exit Sub
        Else
            'Find Document Length
            For i = intFileLength - 14 To intFileLength - 30 Step -1
                ' The scan covers 14 to 30 bytes before the end without stopping, so the earliest
                ' matching line in that window supplies the four characters.
                If returnvalue(i + 4) = 32 AndAlso returnvalue(i + 13) = 13 Then
                    blockSize_Hex = Chr(returnvalue(i)) & Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2)) & Chr(returnvalue(i + 3))
                End If
            Next

            Try
                ' CInt reads the text as a decimal number and throws if it cannot, which rejects
                ' the file. Example: "2047" gives 2048, hex "800".
                intBlockSize_Dec = CInt(blockSize_Hex) + 1
            Catch ex As Exception
                strCmdStatus = "Not Found"
                Exit Sub
            End Try

            blockSize_Hex = Hex(intBlockSize_Dec)
            strMessage &= vbCrLf
            strMessage &= vbCrLf & "Block Size is [Dec]" & CStr(intBlockSize_Dec) & " [Hex]" & blockSize_Hex
            strMessage &= vbCrLf & EPROM_Type(blockSize_Hex)

            Beep2()
            MsgBox(strMessage, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
            strCmdStatus = "Found"
        End If

    End Sub
    ''' <summary>
    ''' Tests for a tagged text layout. A "0" or "K" with "7" 13 positions later and "F" 18 later
    ''' starts the header, whose characters at +5 to +12 are the file description. A ":" must appear
    ''' in the last five bytes. The record size comes from the length of the first data line, the
    ''' block size from the last "9" field plus that size, and a second label is used when the first
    ''' two "9" fields differ by half the record size.
    ''' </summary>
    Public Sub Check_TI_SDSMAC_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim temporaryblock As Integer = 0
        Dim Reclen As Integer = 0
        Dim Total As Integer = 0
        Dim TotLoopcount As String = ""
        Dim STARTADDR_HEX As String = ""
        Dim ADDDISP_HEX As String = ""
        Dim LASTGOTTOTLOOP As Integer = 0
        Dim addrdiff As Integer = 0
        Dim totaldocumentsize As String = ""
        Dim my_SDSMAC_descript As String = ""

        Dim i As Integer
        Dim j As Integer

        strCmdStatus = "Not Found"

        For i = 0 To intFileLength - 20
            If Chr(returnvalue(i)) = "0" Or Chr(returnvalue(i)) = "K" Then
                If Chr(returnvalue(i + 13)) = "7" AndAlso Chr(returnvalue(i + 18)) = "F" Then
                    my_SDSMAC_descript = "Likely TI SDSMAC [90]"
                    temporaryblock = i
                    strCmdStatus = "Found"
                    For j = i + 5 To i + 12
                        totaldocumentsize &= Chr(returnvalue(j))
                    Next
                    Exit For
                End If
            End If
        Next

        If strCmdStatus <> "Found" Then
            Exit Sub
        End If

        'endflag
        strCmdStatus = "Not Found"

        For i = intFileLength - 1 To intFileLength - 5 Step -1
            If Chr(returnvalue(i)) = ":" Then
                strCmdStatus = "Found"
                Exit For
            End If
        Next

        If strCmdStatus <> "Found" Then
            Exit Sub
        End If

        ' The first "9" from 19 to 25 positions after the header start begins the first address
        ' field of four characters.
        For i = temporaryblock + 19 To temporaryblock + 25
            If Chr(returnvalue(i)) = "9" Then
                STARTADDR_HEX = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2)) & Chr(returnvalue(i + 3)) & Chr(returnvalue(i + 4))
                temporaryblock = i
                Exit For
            End If
        Next

        ' Ten characters are removed from the span between the "9" and the first "F" followed by
        ' CR. The rest is counted as five-character groups of four hex characters each, then
        ' halved into bytes. Example: an "F" 90 positions past the "9" gives 80, then 64, then 32.
        For j = i + 1 To intFileLength - 20
            If Chr(returnvalue(j)) = "F" And returnvalue(j + 1) = 13 Then
                Reclen = (j - i - 1 - 4 - 4 - 1)
                Reclen = CInt(Reclen / 5) * 4
                Reclen = CInt(Reclen / 2)
                i = j
                Exit For
            End If
        Next

        For j = i To intFileLength - 20
            If Chr(returnvalue(j)) = "9" Then
                ADDDISP_HEX = Chr(returnvalue(j + 1)) & Chr(returnvalue(j + 2)) & Chr(returnvalue(j + 3)) & Chr(returnvalue(j + 4))
                Exit For
            End If
        Next

        ' The scan runs back from five before the end for a "9" that follows LF, CR or byte 0, and
        ' its four characters are the last address. Example: 07E0 (2016) plus a record size of 32
        ' gives 2048, hex "800".
        For i = intFileLength - 5 To intFileLength - 20 - Reclen * 5 Step -1
            If (returnvalue(i - 1) = 10 Or returnvalue(i - 1) = 13 Or returnvalue(i - 1) = 0) And Chr(returnvalue(i)) = "9" Then
                TotLoopcount = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2)) & Chr(returnvalue(i + 3)) & Chr(returnvalue(i + 4))
                Exit For
            End If
        Next

        Try
            LASTGOTTOTLOOP = CInt("&H" & TotLoopcount)
        Catch ex As Exception
            strCmdStatus = "Not Found"
            Exit Sub
        End Try

        Total = LASTGOTTOTLOOP + Reclen
        addrdiff = CInt("&H" & ADDDISP_HEX) - CInt("&H" & STARTADDR_HEX)

        ' addrdiff is the second address field minus the first. When it equals half the record
        ' size, the second label is chosen.
        If addrdiff = Reclen / 2 Then
            my_SDSMAC_descript = "Likely TI SDSMAC-320 [4]"
        End If

        STARTADDR_HEX = Hex(Total)

        If totaldocumentsize = "        " Then
            totaldocumentsize = "(none)"
        End If

        my_SDSMAC_descript = my_SDSMAC_descript & vbCrLf & "File Description is: " & totaldocumentsize
        my_SDSMAC_descript &= vbCrLf
        my_SDSMAC_descript &= vbCrLf & "Record size is [Dec]" & CStr(Reclen) & " [Hex]" & Hex(Reclen)
        my_SDSMAC_descript &= vbCrLf & "Block Size is [Dec]" & CStr(Total) & " [Hex]" & STARTADDR_HEX
        my_SDSMAC_descript &= vbCrLf & EPROM_Type(STARTADDR_HEX)

        Beep2()
        MsgBox(my_SDSMAC_descript, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
        strCmdStatus = "Found"

    End Sub
    ''' <summary>
    ''' Tests for S-records. It reads an optional S0 header as text and takes the start address and
    ''' data count from the first S1, S2 or S3 after a line break. It picks the variant from the
    ''' record types present, looks for an S7, S9 or S8 end record, and computes the block size from
    ''' the last data record before that end.
    ''' </summary>
    Public Sub Check_Motorola_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        Dim TEK_TEXT As String = ""
        Dim TEK_HEADER As String = ""
        Dim LRC_CHECKSUM As String = ""
        Dim strRecType As String = ""
        Dim TEK_PRE As String = ""
        Dim TEK_ADDR As String = ""
        Dim BYTE_S13_CHECKSUM As String = ""
        Dim strBlockSize_Hex As String
        Dim strSignOnMsg As String = ""
        Dim intReclen_dec As Integer = 0
        Dim intLoadAddr_Dec As Integer
        Dim intBlockSize_Dec As Integer
        Dim TEK_DEC As Integer
        Dim Reclen As Integer
        Dim Bytespersec As Integer
        Dim filterCheck As Integer
        Dim bytecheck As Integer
        Dim byteY As Integer
        Dim byteS13 As Integer
        Dim i As Integer
        Dim bFoundSignOff As Boolean = True
        Dim isS1 As Boolean
        Dim isS2 As Boolean
        Dim isS3 As Boolean

        If intFileLength < 20 Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If

        strRecType = ""
        TEK_PRE = ""
        Reclen = 0
        intReclen_dec = 0
        LRC_CHECKSUM = ""
        bFoundSignOff = True
        strSignOnMsg = ""
        TEK_TEXT = ""

        ' An "S0" counts only when its count field puts CR LF right after the record. Its data
        ' pairs from +8 are turned into characters, with zero bytes shown as spaces. After such a
        ' match byteY is left past the header data, where later searches start; at any other
        ' position it is reset to 0.
        For i = 0 To intFileLength - 2
            If Chr(returnvalue(i)) = "S" And Chr(returnvalue(i + 1)) = "0" Then
                byteY = i
                Try
                    filterCheck = CInt("&H" & Chr(returnvalue(byteY + 2)) & Chr(returnvalue(byteY + 3)))
                    If returnvalue(i + 3 + (filterCheck * 2) + 1) = 13 And returnvalue(i + 3 + (filterCheck * 2) + 2) = 10 Then

                        For byteY = i + 8 To i + 8 + (filterCheck - 4) * 2 Step 2
                            If CInt("&H" & Chr(returnvalue(byteY)) & Chr(returnvalue(byteY + 1))) = 0 Then
                                TEK_TEXT &= (" ")
                            Else
                                TEK_TEXT &= Chr(CInt("&H" & Chr(returnvalue(byteY)) & Chr(returnvalue(byteY + 1))))
                            End If
                        Next

                        strSignOnMsg = "Optional Sign-On Record found: '" & TEK_TEXT & "'" & vbCrLf
                        Exit For
                    Else
                        strSignOnMsg = "No Optional Sign-On Record Found."
                    End If
                Catch ex As Exception
                    strCmdStatus = "Not Found"
                    Exit Sub
                End Try
            Else
                byteY = 0
            End If
        Next


        Bytespersec = 0
        intLoadAddr_Dec = 0
        TEK_HEADER = ""
        isS2 = False
        isS3 = False
        isS1 = False

        Try
            ' The first S1, S2 or S3 after CR LF or LF CR gives the start address, 4, 6 or 8 hex
            ' digits from +6. The data count is the count field minus the address bytes and one
            ' checksum byte. A line starting with any other S type rejects the file. Example: S1
            ' with count 13 hex (19) gives 19 - 2 - 1 = 16.
            For i = byteY To intFileLength - 4
                If returnvalue(i) = 13 And returnvalue(i + 1) = 10 And Chr(returnvalue(i + 2)) = "S" Or _
                   returnvalue(i) = 10 And returnvalue(i + 1) = 13 And Chr(returnvalue(i + 2)) = "S" Then

                    If Chr(returnvalue(i + 3)) = "1" Then
                        Bytespersec = 4
                    ElseIf Chr(returnvalue(i + 3)) = "2" Then
                        Bytespersec = 6
                    ElseIf Chr(returnvalue(i + 3)) = "3" Then
                        Bytespersec = 8
                    Else
                        strCmdStatus = "Not Found"
                        Exit Sub
                    End If

                    For byteY = i + 6 To i + 6 + Bytespersec - 1
                        TEK_HEADER &= Chr(returnvalue(byteY))
                    Next

                    intLoadAddr_Dec = CInt("&H" & TEK_HEADER)
                    TEK_PRE = Chr(returnvalue(i + 4)) & Chr(returnvalue(i + 5))
                    intReclen_dec = CInt("&H" & TEK_PRE) - CInt(Bytespersec / 2) - 1 ' The count of data bytes
                    Exit For
                End If
            Next

            ' An S3 anywhere stops the scan and wins; otherwise S2 wins over S1.
            For i = 1 To intFileLength - 4
                strRecType = Chr(returnvalue(i)) & Chr(returnvalue(i + 1))

                If strRecType = "S3" Then
                    isS3 = True
                    Exit For
                ElseIf strRecType = "S2" Then
                    isS2 = True
                ElseIf strRecType = "S1" Then
                    isS1 = True
                End If
            Next

            If isS3 = True Then
                LRC_CHECKSUM &= "Likely Motorola 32-Bit(S3) [95]." & vbCrLf
            ElseIf isS2 = True Then
                LRC_CHECKSUM &= "Likely Motorola EXORmacs(S2) [87]" & vbCrLf
            ElseIf isS1 = True Then
                LRC_CHECKSUM &= "Likely Motorola EXORcisor(S1) [82]" & vbCrLf
            End If
        Catch ex As Exception
            strCmdStatus = "Not Found"
            Exit Sub
        End Try

        bytecheck = 0

        ' The routine looks backwards for "S7" and, failing that, forwards from byteY for the
        ' first "S9" or "S8". bytecheck marks the end record, with 0 meaning none.
        For i = intFileLength - 8 To 1 Step -1
            strRecType = Chr(returnvalue(i - 1)) & Chr(returnvalue(i))
            If strRecType = "S7" Then
                LRC_CHECKSUM &= "S7 Signoff found." & vbCrLf
                bytecheck = i
                Exit For
            End If
        Next
        If bytecheck = 0 Then
            For i = byteY To intFileLength - 4
                If Chr(returnvalue(i)) = "S" And Chr(returnvalue(i + 1)) = "9" Then
                    LRC_CHECKSUM &= "S9 Signoff found." & vbCrLf & vbCrLf
                    bytecheck = i
                    Exit For
                ElseIf Chr(returnvalue(i)) = "S" And Chr(returnvalue(i + 1)) = "8" Then
                    LRC_CHECKSUM &= "S8 Signoff found." & vbCrLf & vbCrLf
                    bytecheck = i
                    Exit For
                End If
            Next
        End If

        If bytecheck = 0 Then
            LRC_CHECKSUM &= vbCrLf & "SignOff not Found"
            bFoundSignOff = False
        End If

        ' Without an end record, the last data record is searched for from the end of the file.
        If bytecheck = 0 Then bytecheck = intFileLength - 1
        BYTE_S13_CHECKSUM = ""
        Try

            ' The last S1, S2 or S3 before the end record gives the last address (4, 6 or 8
            ' digits) and its data count (count minus 3, 4 or 5).
            For i = bytecheck - 1 To 1 Step -1

                If Chr(returnvalue(i - 1)) = "S" And Chr(returnvalue(i)) = "1" Then
                    TEK_PRE = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2))
                    Reclen = CInt("&H" & TEK_PRE) - 3
                    BYTE_S13_CHECKSUM = Chr(returnvalue(i + 3)) & Chr(returnvalue(i + 4)) & Chr(returnvalue(i + 5)) & Chr(returnvalue(i + 6))
                    TEK_ADDR = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2))
                    byteS13 = CInt("&H" & TEK_ADDR) - 3

                    Exit For
                ElseIf Chr(returnvalue(i - 1)) = "S" And Chr(returnvalue(i)) = "2" Then
                    TEK_PRE = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2))
                    Reclen = CInt("&H" & TEK_PRE) - 4
                    BYTE_S13_CHECKSUM = Chr(returnvalue(i + 3)) & Chr(returnvalue(i + 4)) & Chr(returnvalue(i + 5)) & Chr(returnvalue(i + 6)) & Chr(returnvalue(i + 7)) & Chr(returnvalue(i + 8))

                    TEK_ADDR = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2))
                    byteS13 = CInt("&H" & TEK_ADDR) - 4

                    Exit For

                ElseIf Chr(returnvalue(i - 1)) = "S" And Chr(returnvalue(i)) = "3" Then
                    TEK_PRE = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2))
                    Reclen = CInt("&H" & TEK_PRE) - 5
                    BYTE_S13_CHECKSUM = Chr(returnvalue(i + 3)) & Chr(returnvalue(i + 4)) & Chr(returnvalue(i + 5)) & Chr(returnvalue(i + 6)) & Chr(returnvalue(i + 7)) & Chr(returnvalue(i + 8)) & Chr(returnvalue(i + 9)) & Chr(returnvalue(i + 10))

                    TEK_ADDR = Chr(returnvalue(i + 1)) & Chr(returnvalue(i + 2))
                    byteS13 = CInt("&H" & TEK_ADDR) - 5

                    Exit For

                End If
            Next
        Catch ex As Exception
            strCmdStatus = "Not Found"
            Exit Sub
        End Try

        If BYTE_S13_CHECKSUM = "" Then
            strCmdStatus = "Not Found"
            Exit Sub
        Else
            Try
                TEK_DEC = CInt("&H" & BYTE_S13_CHECKSUM)
            Catch ex As Exception
                strCmdStatus = "Not Found"
                Exit Sub
            End Try

            ' Example: start 0000 and a last S1 at 07F0 with count 13 hex give 2032 + (19 - 3) - 0
            ' = 2048, hex "800".
            intBlockSize_Dec = TEK_DEC + byteS13 - intLoadAddr_Dec
            strBlockSize_Hex = Hex(intBlockSize_Dec)

            LRC_CHECKSUM &= strSignOnMsg
            LRC_CHECKSUM &= vbCrLf & "Start/Load Address is [Dec]" & CStr(intLoadAddr_Dec) & " [Hex]" & Hex(intLoadAddr_Dec)
            LRC_CHECKSUM &= vbCrLf & "Data in most records are [Dec]" & CStr(intReclen_dec) & " [Hex]" & Hex(intReclen_dec)
            LRC_CHECKSUM &= vbCrLf & "Data in last record is [Dec]" & CStr(Reclen) & " [Hex]" & Hex(Reclen)
            LRC_CHECKSUM &= vbCrLf & "Block Size is [Dec]" & CStr(intBlockSize_Dec) & " [Hex]" & strBlockSize_Hex
            LRC_CHECKSUM &= vbCrLf & EPROM_Type(strBlockSize_Hex)
            If bFoundSignOff = False Then
                LRC_CHECKSUM &= vbCrLf & vbCrLf & "NOTE: End-of-File Record is missing:"
                ' The sample end record follows the variant: S7 for the S3 form and S9 for the
                ' others.
                If isS3 Then
                    LRC_CHECKSUM &= vbCrLf & "S70500000000FA"
                Else
                    LRC_CHECKSUM &= vbCrLf & "S9030000FC"
                End If
            End If
            Beep2()
            MsgBox(LRC_CHECKSUM, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
            strCmdStatus = "Found"
        End If
    End Sub
    ''' <summary>
    ''' Tests for a record-based binary layout with a fixed header. It reads a 16-byte name and two
    ''' addresses from the header, then walks the records from byte 28, adding up every data byte
    ''' and the data lengths. The total data length is the block size.
    ''' </summary>
    Public Sub Check_HP_UNIXBinary_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        'HP-UNIX Format Source

        Dim TA_dec As Integer
        Dim HP_UNIX_hdr As String = ""
        Dim strFileName As String = ""
        Dim strTransferAddr As String = ""
        Dim strSA_HP_UNIX_Hex As String = ""
        Dim outputsumcheck As String
        Dim SA_HP_UNIX_Dec As Integer
        Dim reclen As Integer
        Dim reclen_total As Integer
        Dim outputreclen As String
        Dim HP_UNIX_HexA As Integer
        Dim line As Integer
        Dim BinFILE() As Byte
        Dim i As Integer
        Dim j As Integer

        ' Bytes 0 and 1 must be 128 and 4, and bytes 18 and 19 must be 0 and 7. Bytes 2 to 17 are
        ' taken as the file name.
        If returnvalue(0) <> 128 OrElse returnvalue(1) <> 4 OrElse returnvalue(18) <> 0 OrElse returnvalue(19) <> 7 Then
            strCmdStatus = "Not Found"
            Exit Sub
        End If


        HP_UNIX_hdr = "Likely HP UNIX [96]."
        For i = 2 To 17
            strFileName &= Chr(returnvalue(i))
        Next
        ' Each address is two big-endian 16-bit words stored low word first, so bytes 26 and 27
        ' come before bytes 24 and 25 in the hex text. Example: bytes 24 to 27 holding 00 01 20 00
        ' give "20000001".
        strTransferAddr = Hex(returnvalue(26)).PadLeft(2, "0"c) & Hex(returnvalue(27)).PadLeft(2, "0"c) & Hex(returnvalue(24)).PadLeft(2, "0"c) & Hex(returnvalue(25)).PadLeft(2, "0"c)
        strSA_HP_UNIX_Hex = Hex(returnvalue(34)).PadLeft(2, "0"c) & Hex(returnvalue(35)).PadLeft(2, "0"c) & Hex(returnvalue(32)).PadLeft(2, "0"c) & Hex(returnvalue(33)).PadLeft(2, "0"c)

        TA_dec = Convert.ToInt32(strTransferAddr, 16)
        SA_HP_UNIX_Dec = Convert.ToInt32(strSA_HP_UNIX_Hex, 16)

        ReDim BinFILE((intFileLength - 1))
        line = 0
        ' Each record has a big-endian data length at +2 and +3 and its data from +8. Each data
        ' byte is added to the sum and copied into BinFILE. i then jumps to the last data byte so
        ' the For step lands on the next record. A record start within the last eight bytes ends
        ' the walk.
        For i = 28 To intFileLength - 1
            If i > intFileLength - 1 - 8 Then
                Exit For
            End If
            reclen = (256 * returnvalue(i + 2)) + returnvalue(i + 3)
            reclen_total += reclen
            For j = i + 8 To i + 8 + reclen - 1
                HP_UNIX_HexA += returnvalue(j)
                BinFILE(line) = returnvalue(j)
                line += 1
            Next
            i = i + 8 + reclen - 1
        Next
        ReDim Preserve BinFILE(line - 1)
        ' The sum is not reduced to a byte, so the hex text shows the full total of all data
        ' bytes.
        outputsumcheck = Hex(HP_UNIX_HexA)
        outputreclen = Hex(reclen_total)

        HP_UNIX_hdr &= vbCrLf
        HP_UNIX_hdr &= "FileName is '" & strFileName & "'"
        HP_UNIX_hdr &= vbCrLf & "Sumcheck is " & outputsumcheck & vbCrLf


        HP_UNIX_hdr &= vbCrLf & "Block Size is [Dec]" & CStr(reclen_total) & ", [Hex]" & outputreclen
        HP_UNIX_hdr &= vbCrLf & "Transfer Address [Dec]" & CStr(TA_dec) & ", [Hex]" & strTransferAddr
        HP_UNIX_hdr &= vbCrLf & "Start Address [Dec]" & CStr(SA_HP_UNIX_Dec) & ", [Hex]" & strSA_HP_UNIX_Hex
        ' reclen still holds the length of the last record read.
        HP_UNIX_hdr &= vbCrLf & "Data Bytes per Record [Dec]" & CStr(reclen) & ", [Hex]" & Hex(reclen)


        HP_UNIX_hdr &= vbCrLf & EPROM_Type(outputreclen)

        Beep2()
        MsgBox(HP_UNIX_hdr, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
        strCmdStatus = "Found"

    End Sub
    ''' <summary>
    ''' Tests for a binary layout that opens, after an optional CR LF, with six bytes matching
    ''' lead_fd or eof_fd. The following four bytes (short form) or bytes 6 to 13 (long form), each
    ''' written with Hex() and joined, are read as the block size.
    ''' </summary>
    Public Sub Check_FormattedBinary_Format(ByVal intFileLength As Integer, ByVal returnvalue() As Byte)
        'Formatted Binary Source

        Dim lead_fd() As Byte = {8, 28, 42, 73, 8, 0}
        Dim eof_fd() As Byte = {8, 28, 62, 107, 8, 0}
        Dim intBlockSize_Dec As Integer
        Dim strmessage As String
        Dim s_firstcap As String
        Dim STR_FILTER As String
        Dim i As Integer
        Dim intLeaderOffset As Integer

        intLeaderOffset = 0

        If returnvalue(0) = 13 And returnvalue(1) = 10 Then
            intLeaderOffset = 2
        End If

        strmessage = ""
        s_firstcap = ""

        For i = 0 To 5
            Debug.Print((returnvalue(i + intLeaderOffset).ToString))

            ' A position may match either table until the first one that matches only eof_fd. From
            ' then on every position must match eof_fd, and the form is Long. A position that
            ' matches neither table rejects the file.
            If returnvalue(i + intLeaderOffset) = lead_fd(i) And s_firstcap <> "Long" Then
                s_firstcap = "Short"
            ElseIf returnvalue(i + intLeaderOffset) = eof_fd(i) Then
                s_firstcap = "Long"
            Else
                strCmdStatus = "Not Found"
                Exit Sub
            End If
        Next i

        strmessage = "Likely Formatted Binary [10]."
        STR_FILTER = ""
        If s_firstcap = "Short" Then
            ' Hex() writes each byte without leading zeros, and the pieces are joined without
            ' padding. Example: bytes 00 00 10 00 give "00100", read as 256. Four zero bytes give
            ' "0000", which is replaced by 8000.
            For i = 6 + intLeaderOffset To 9 + intLeaderOffset
                STR_FILTER &= Hex(returnvalue(i))
            Next
            If STR_FILTER = "0000" Then
                STR_FILTER = "8000"
            End If
        Else
            For i = 6 To 13
                STR_FILTER &= Hex(returnvalue(i))
            Next
        End If

        Try
            intBlockSize_Dec = CInt("&H" & STR_FILTER)
        Catch ex As Exception
            strCmdStatus = "Not Found"
            Exit Sub
        End Try

        STR_FILTER = Hex(intBlockSize_Dec)

        strmessage &= vbCrLf
        strmessage &= vbCrLf & "Block Size is [Dec]" & CStr(intBlockSize_Dec) & " [Hex]" & STR_FILTER

        strmessage &= vbCrLf & EPROM_Type(STR_FILTER)
        Beep2()
        MsgBox(strmessage, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)
        strCmdStatus = "Found"
    End Sub

    ''' <summary>
    ''' Maps a block size, given as Hex() text (upper case, no leading zeros), to a device label by
    ''' exact string match. Every result ends with two line breaks and strLdEndNullsMsg. Any other
    ''' text, including a padded form such as "0800", falls to the "Uncertain" case, which some
    ''' callers test for with InStr. Example: 2048 gives "800", which has its own case.
    ''' </summary>
    Public Function EPROM_Type(ByVal strBlockSize As String) As String
        Dim eprommsg As String = ""

        eprommsg = vbCrLf & vbCrLf & strLdEndNullsMsg

        Select Case strBlockSize
            Case "20"
                Return "Size of a 6330: " & eprommsg
            Case "80"
                Return "Size of a 27S10: " & eprommsg
            Case "100"
                Return "Size of a 6335 0r 7611: " & eprommsg
            Case "200"
                Return "Size of a 2704: " & eprommsg
            Case "400"
                Return "Size of a 2708: " & eprommsg
            Case "800"
                Return "Size of a 2716: " & eprommsg
            Case "1000"
                Return "Size of a 2732: " & eprommsg
            Case "2000"
                Return "Size of a 2764: " & eprommsg
            Case "4000"
                Return "Size of a 27128: " & eprommsg
            Case "8000"
                Return "Size of a 27256: " & eprommsg
            Case "10000"
                Return "Size of a 27512: " & eprommsg
            Case "20000"
                Return "Size of a 27010 or 27C1024: " & eprommsg
            Case "40000"
                Return "Size of a 27c020: " & eprommsg
            Case "80000"
                Return "Size of a 27c040: " & eprommsg
            Case "100000"
                Return "Size of a 27c801: " & eprommsg
            Case "200000"
                Return "Size of a 27c160: " & eprommsg
            Case "400000"
                Return "Size of a 27c322: " & eprommsg
            Case Else
                Return "Uncertain Device type! " & eprommsg
        End Select
    End Function
End Module
