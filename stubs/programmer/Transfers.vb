' Stand-in for the programmer device: RAM transfers after "I" (load) and "O" (output) in the
' format set with "A": 10 formatted binary, 15 HiSpeed binary, 16 raw binary, 50 ASCII hex space,
' 82/87 S-records, 83/88 Intel hex, 86 Extended Tek hex; JEDEC for logic parts.

Partial Module Programmer
    Private LoadError As String
    Private Replay As Queue(Of Byte)            ' a load already read off the line (XPRO1 "T")

    ' A byte of the load, or -2 once the line has been silent for the I/O timeout (or the replay is done).
    Private Function Take() As Integer
        If Replay IsNot Nothing Then Return If(Replay.Count > 0, Replay.Dequeue(), -2)
        Return NextByte(IoTimeout * 1000)
    End Function

    ' Puts a loaded byte at RAM start + offset (offset is the record address less the I/O offset).
    Private Sub Put(offset As Long, value As Integer)
        Dim a = RamStart + offset
        If a < 0 OrElse a >= Ram.Length Then
            If LoadError = "" Then LoadError = "31"
        Else
            Ram(CInt(a)) = CByte(value)
        End If
    End Sub

    Private Function Offset() As Long
        Return If(IoOffset = &HFFFFFFFFL, 0, IoOffset)
    End Function

    Private Sub LoadRam(format As String)
        LoadError = ""
        Dim ended As Boolean
        Select Case format
            Case "10" : ended = LoadFormatted()
            Case "15" : ended = LoadHiSpeed()
            Case "16"
                Dim b = Take(), n = 0
                Do While b >= 0
                    Put(n, b) : n += 1 : b = Take()
                Loop
                ended = n > 0
            Case "82", "87", "83", "88", "86", "JEDEC" : ended = LoadText(format)
            Case "50" : ended = LoadAsciiHex()
        End Select
        If Not ended AndAlso LoadError = "" Then LoadError = "40"
        If LoadError = "" Then Ok() : Return
        Do While NextByte(300) >= 0
        Loop
        Fail(LoadError)
    End Sub

    ' Format 10 as Convert16_TO_10 writes it: 08 1C 2A 49 08 00, four length digits (eight after
    ' 08 1C 3E 6B 08 00) one per byte, FF, the data, 00 00 and the 16-bit sum, high byte first.
    Private Function LoadFormatted(Optional first As Integer = -3) As Boolean
        Dim b = If(first = -3, Take(), first)
        Do While b = 0 OrElse b = 10 OrElse b = 13
            b = Take()
        Loop
        If b <> 8 OrElse Take() <> &H1C Then Return False
        Dim t1 = Take(), t2 = Take()
        Dim digits = If(t1 = &H2A AndAlso t2 = &H49, 4, If(t1 = &H3E AndAlso t2 = &H6B, 8, 0))
        If digits = 0 OrElse Take() <> 8 OrElse Take() <> 0 Then Return False
        Dim n As Long = 0
        For i = 1 To digits
            b = Take()
            If b < 0 OrElse b > 15 Then Return False
            n = n * 16 + b
        Next
        If Take() <> 255 Then Return False
        Dim sum As Long = 0
        For i As Long = 0 To n - 1
            b = Take()
            If b < 0 Then Return False
            Put(i, b) : sum += b
        Next
        Dim tail(3) As Integer
        For i = 0 To 3
            tail(i) = Take()
            If tail(i) < 0 Then Return False
        Next
        If tail(2) * 256 + tail(3) <> (sum And &HFFFF) AndAlso LoadError = "" Then LoadError = "40"
        Return True
    End Function

    ' Format 15 as Convert16_TO_15 writes it: 81, records 82 <count:2> <address:4> <data> <check:2>
    ' (record bytes plus check sum to 0 mod 65536), end record 8F 90 00 02 00 00 FF FE 00.
    Private Function LoadHiSpeed() As Boolean
        If Take() <> &H81 Then Return False
        Do
            Dim t = Take()
            If t = &H8F Then
                For i = 1 To 8
                    If Take() < 0 Then Return False
                Next
                Return True
            End If
            If t <> &H82 Then Return False
            Dim head(5) As Integer, sum As Long = t
            For i = 0 To 5
                head(i) = Take()
                If head(i) < 0 Then Return False
                sum += head(i)
            Next
            Dim count = head(0) * 256 + head(1)
            Dim addr As Long = ((CLng(head(2)) * 256 + head(3)) * 256 + head(4)) * 256 + head(5)
            For i = 0 To count - 1
                Dim b = Take()
                If b < 0 Then Return False
                Put(addr + i, b) : sum += b
            Next
            Dim hi = Take(), lo = Take()
            If lo < 0 Then Return False
            If ((sum + hi * 256 + lo) And &HFFFF) <> 0 AndAlso LoadError = "" Then LoadError = "40"
        Loop
    End Function

    ' Line formats: S-records (82/87), Intel hex (83/88) and JEDEC (ends with ETX and four
    ' checksum characters). A formatted-binary header after EB] is read as format 10.
    Private Function LoadText(format As String) As Boolean
        If format = "86" Then Return LoadTek()
        Dim line As New StringBuilder, jedec As New StringBuilder
        Dim base As Long = 0
        Do
            Dim b = Take()
            If format = "JEDEC" Then
                If b = 8 AndAlso jedec.Length = 0 Then Return LoadFormatted(8)
                If b < 0 Then Return jedec.Length > 0 AndAlso LoadFuses(jedec.ToString())
                jedec.Append(ChrW(b))
                If b = 3 Then
                    For i = 1 To 4
                        If Take() < 0 Then Exit For
                    Next
                    Return LoadFuses(jedec.ToString())
                End If
                Continue Do
            End If
            If b < 0 Then Return line.ToString().StartsWith("S7") OrElse line.ToString().StartsWith("S8") OrElse line.ToString().StartsWith("S9")
            If b <> 10 AndAlso b <> 13 Then line.Append(ChrW(b)) : Continue Do
            Dim s = line.ToString().Trim()
            line.Clear()
            If s = "" Then Continue Do
            Dim rec = RecordBytes(s.Substring(If(s(0) = "S"c, 2, 1)))
            If rec Is Nothing OrElse rec.Length < 4 Then Return False
            Dim check = rec.Sum(Function(x) CInt(x))
            If format = "82" OrElse format = "87" Then
                If s(0) <> "S"c Then Return False
                If (check And 255) <> 255 AndAlso LoadError = "" Then LoadError = "40"
                Dim kind = s(1)
                If kind = "7"c OrElse kind = "8"c OrElse kind = "9"c Then Return True
                Dim alen = If(kind = "1"c, 2, If(kind = "2"c, 3, If(kind = "3"c, 4, 0)))
                If alen = 0 Then Continue Do
                Dim addr As Long = 0
                For i = 1 To alen
                    addr = addr * 256 + rec(i)
                Next
                For i = 1 + alen To rec.Length - 2
                    Put(addr + i - 1 - alen - Offset(), rec(i))
                Next
            Else
                If s(0) <> ":"c Then Return False
                If (check And 255) <> 0 AndAlso LoadError = "" Then LoadError = "40"
                Dim addr As Long = rec(1) * 256 + rec(2)
                Select Case rec(3)
                    Case 0
                        For i = 0 To rec(0) - 1
                            Put(base + addr + i - Offset(), rec(4 + i))
                        Next
                    Case 1 : Return True
                    Case 2 : base = (rec(4) * 256L + rec(5)) * 16
                    Case 4 : base = (rec(4) * 256L + rec(5)) * 65536
                End Select
            End If
        Loop
    End Function

    ' Extended Tek hex: "%", length (of all that follows the "%"), type (6 data, 8 end), check (the
    ' sum of the digit values of the other characters), address length (0 = 16), address, data.
    ' The records may stand with or without line breaks between them.
    Private Function LoadTek() As Boolean
        Do
            Dim b = Take()
            If b < 0 Then Return False
            If b <> AscW("%"c) Then Continue Do
            Dim rec As New StringBuilder
            Do While rec.Length < 2 OrElse (rec.Length < Hx(rec.ToString(0, 2)) AndAlso rec.Length < 256)
                b = Take()
                If b < 0 OrElse Not Uri.IsHexDigit(ChrW(b)) Then Return False
                rec.Append(ChrW(b))
            Loop
            Dim s = rec.ToString()
            If s.Length < 6 Then Return False
            If TekCheck(s.Remove(3, 2)) <> Hx(s.Substring(3, 2)) AndAlso LoadError = "" Then LoadError = "40"
            If s(2) = "8"c Then
                Do                              ' the rest of the end record's line, as LoadText takes it
                    b = Take()
                Loop Until b < 0 OrElse b = 10 OrElse b = 13
                Return True
            End If
            Dim alen = CInt(Hx(s.Substring(5, 1))), data As Byte() = Nothing
            If alen = 0 Then alen = 16
            If s.Length >= 6 + alen Then data = RecordBytes(s.Substring(6 + alen))
            If s(2) <> "6"c OrElse data Is Nothing Then Return False
            Dim addr = Hx(s.Substring(6, alen))
            For i = 0 To data.Length - 1
                Put(addr + i - Offset(), data(i))
            Next
        Loop
    End Function

    ' Format 50 as Convert50_TO_16 reads it: STX (or SOH, SOM), "$A<address>," (or "."), the data
    ' as hex digits, each byte ending at a space or line break, more "$A" blocks, ETX (or 14), then
    ' "$S<sum of the data>," on the line of the ETX.
    Private Function LoadAsciiHex() As Boolean
        Dim b = Take(), text As New StringBuilder, sum As Long = 0
        Do While b <> 2 AndAlso b <> 1 AndAlso b <> &H12
            If b < 0 Then Return False
            b = Take()
        Loop
        b = Take()
        Do While b <> 3 AndAlso b <> &H14
            If b < 0 Then Return False
            text.Append(ChrW(b)) : b = Take()
        Loop
        For Each piece In text.ToString().Split("$"c).Skip(1)
            Dim ends = piece.IndexOfAny({","c, "."c}), addr As Long
            If Not piece.StartsWith("A") OrElse ends < 0 Then Return False
            addr = Hx(piece.Substring(1, ends - 1)) - Offset()
            For Each digits In piece.Substring(ends + 1).Split({" "c, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim v = RecordBytes(digits.PadLeft(2, "0"c))
                If v Is Nothing OrElse v.Length <> 1 Then Return False
                Put(addr, v(0)) : addr += 1 : sum += v(0)
            Next
        Next
        text.Clear() : b = Take()
        Do While b >= 0 AndAlso b <> 10 AndAlso b <> 13
            text.Append(ChrW(b)) : b = Take()
        Loop
        Dim check = text.ToString()
        If check.StartsWith("$S") AndAlso Hx(check.Substring(2).TrimEnd(","c)) <> (sum And &HFFFF) AndAlso LoadError = "" Then LoadError = "40"
        Return True
    End Function

    Private Function RecordBytes(hexText As String) As Byte()
        If hexText.Length Mod 2 <> 0 Then Return Nothing
        Dim r(hexText.Length \ 2 - 1) As Byte
        For i = 0 To r.Length - 1
            If Not Byte.TryParse(hexText.Substring(2 * i, 2), Globalization.NumberStyles.HexNumber, Nothing, r(i)) Then Return Nothing
        Next
        Return r
    End Function

    ' JEDEC: a design header, then fields ending with "*": F default fuse state, L<address> <fuse digits>.
    Private Function LoadFuses(text As String) As Boolean
        Dim found = False
        For Each field In text.Split("*"c).Skip(1)
            Dim f = field.Trim(ChrW(2), ChrW(3), " "c, vbCr, vbLf, vbTab)
            If f.StartsWith("F") AndAlso f.Length > 1 Then
                For i = 0 To If(Dev Is Nothing, 0, Dev.Bytes) - 1
                    Put(i, If(f(1) = "1"c, 1, 0))
                Next
            ElseIf f.StartsWith("L") Then
                Dim parts = f.Substring(1).Split(New Char() {" "c, vbCr, vbLf, vbTab}, 2, StringSplitOptions.RemoveEmptyEntries)
                Dim a As Long, k = 0
                If parts.Length < 2 OrElse Not Long.TryParse(parts(0), a) Then Return False
                For Each ch In parts(1)
                    If ch = "0"c OrElse ch = "1"c Then Put(a + k, If(ch = "1"c, 1, 0)) : k += 1
                Next
                found = True
            End If
        Next
        Return found
    End Function

    ' The range set with "<" and ";", or the one given; a Minato "P" or XPRO1 "O" sends the data alone.
    Private Sub SendRam(format As String, Optional ram0 As Integer = -1, Optional n As Integer = 0)
        If ram0 < 0 Then ram0 = RamStart : n = Block
        If format = "FUSES" Then
            If Dev Is Nothing Then Fail("30") : Return
            ram0 = 0 : n = Dev.Bytes
        End If
        If ram0 + n > Ram.Length Then Fail("31") : Return
        Dim data(n - 1) As Byte
        Array.Copy(Ram, ram0, data, 0, n)
        Dim out As New List(Of Byte)
        Dim text As New StringBuilder
        Select Case format
            Case "16" : out.AddRange(data)
            Case "10"
                out.AddRange(If(n < 65536, {8, &H1C, &H2A, &H49, 8, 0}, New Byte() {8, &H1C, &H3E, &H6B, 8, 0}))
                Dim len = Hex(n).PadLeft(8, "0"c)
                For Each ch In len.Substring(If(n < 65536, 4, 0))
                    out.Add(CByte(Convert.ToInt32(ch.ToString(), 16)))
                Next
                out.Add(255)
                out.AddRange(data)
                Dim sum = data.Sum(Function(x) CLng(x)) And &HFFFF
                out.AddRange({0, 0, CByte(sum >> 8), CByte(sum And 255)})
            Case "15"
                out.Add(&H81)
                For p = 0 To n - 1 Step 4096
                    Dim cnt = Math.Min(4096, n - p)
                    Dim rec As New List(Of Byte) From {&H82, CByte(cnt >> 8), CByte(cnt And 255), CByte(p >> 24), CByte((p >> 16) And 255), CByte((p >> 8) And 255), CByte(p And 255)}
                    rec.AddRange(data.Skip(p).Take(cnt))
                    Dim ck = (&H10000 - (rec.Sum(Function(x) CLng(x)) And &HFFFF)) And &HFFFF
                    out.AddRange(rec) : out.Add(CByte(ck >> 8)) : out.Add(CByte(ck And 255))
                Next
                out.AddRange({&H8F, &H90, 0, 2, 0, 0, &HFF, &HFE, 0})
            Case "82", "87"
                Dim last = Offset() + n - 1
                Dim kind = If(last <= &HFFFF, 1, If(last <= &HFFFFFF, 2, 3))
                Dim per = Math.Min(RecLen, 250)
                text.Append(Record("S0", 2, 0, Encoding.ASCII.GetBytes("PL")))
                For p = 0 To n - 1 Step per
                    text.Append(Record("S" & kind, kind + 1, Offset() + p, data.Skip(p).Take(Math.Min(per, n - p)).ToArray()))
                Next
                text.Append(Record("S" & (10 - kind), kind + 1, 0, {}))
            Case "83", "88"
                Dim p = 0, upper As Long = -1
                Do While p < n
                    Dim a = Offset() + p
                    If a >> 16 <> upper Then
                        upper = a >> 16
                        text.Append(Record(":", 2, 0, {CByte(upper >> 8), CByte(upper And 255)}, 4))
                    End If
                    Dim cnt = CInt(Math.Min(Math.Min(RecLen, 255), Math.Min(n - p, &H10000 - (a And &HFFFF))))
                    text.Append(Record(":", 2, a And &HFFFF, data.Skip(p).Take(cnt).ToArray(), 0))
                    p += cnt
                Loop
                text.Append(":00000001FF" & CrLf)
            Case "86"
                Dim per = Math.Min(RecLen, 120)
                For p = 0 To n - 1 Step per
                    text.Append(TekRecord("6", Offset() + p, data.Skip(p).Take(Math.Min(per, n - p)).ToArray()))
                Next
                text.Append(TekRecord("8", 0, {}))
            Case "50"
                text.Append(ChrW(2) & "$A" & Hex(Offset()).PadLeft(4, "0"c) & "," & CrLf)
                For p = 0 To n - 1
                    text.Append(data(p).ToString("X2") & " " & If((p + 1) Mod RecLen = 0 OrElse p = n - 1, CrLf, ""))
                Next
                text.Append(ChrW(3) & "$S" & Hx4(data.Sum(Function(x) CLng(x))) & "," & CrLf)
            Case "FUSES"
                text.Append(ChrW(2) & Dev.Name & "*" & CrLf & "QF" & n & "*" & CrLf & "F0*" & CrLf)
                For p = 0 To n - 1 Step 32
                    text.Append("L" & p.ToString("D5") & " ")
                    For i = p To Math.Min(p + 32, n) - 1
                        text.Append(If(data(i) <> 0, "1", "0"))
                    Next
                    text.Append("*" & CrLf)
                Next
                text.Append("C" & Hx4(FuseSum()) & "*" & CrLf & ChrW(3))
                text.Append(Hx4(text.ToString().Sum(Function(ch) AscW(ch))))
            Case Else
                Fail("40") : Return
        End Select
        If text.Length > 0 Then out.AddRange(Encoding.ASCII.GetBytes(text.ToString()))
        Send(out.ToArray())
        If Family = "stag" Then StagReply() Else If Family <> "minato" AndAlso Family <> "xpro1" Then Ok()
    End Sub

    ' The JEDEC fuse checksum (C field): the fuses eight to a byte, fuse 0 in bit 0, bytes summed.
    Private Function FuseSum() As Integer
        Dim s = 0
        For i = 0 To Dev.Bytes - 1
            If Ram(i) <> 0 Then s += 1 << (i Mod 8)
        Next
        Return s And &HFFFF
    End Function

    ' One Extended Tek hex record with an eight-digit address, ending CR LF.
    Private Function TekRecord(type As String, addr As Long, data() As Byte) As String
        Dim body = "8" & addr.ToString("X8") & String.Concat(data.Select(Function(x) x.ToString("X2")))
        Dim head = (body.Length + 5).ToString("X2") & type
        Return "%" & head & TekCheck(head & body).ToString("X2") & body & CrLf
    End Function

    ' The Tek check: the digit values of the record's characters but the check, summed mod 256.
    Private Function TekCheck(digits As String) As Integer
        Return digits.Sum(Function(ch) Convert.ToInt32(ch.ToString(), 16)) And 255
    End Function

    ' One S-record ("S<n>", count, address, data, one's-complement check) or Intel hex record
    ' (":", count, address, type, data, two's-complement check), ending CR LF.
    Private Function Record(start As String, addrBytes As Integer, addr As Long, data() As Byte, Optional intelType As Integer = -1) As String
        Dim bytes As New List(Of Byte)
        If intelType < 0 Then bytes.Add(CByte(addrBytes + data.Length + 1)) Else bytes.Add(CByte(data.Length))
        For i = addrBytes - 1 To 0 Step -1
            bytes.Add(CByte((addr >> (8 * i)) And 255))
        Next
        If intelType >= 0 Then bytes.Add(CByte(intelType))
        bytes.AddRange(data)
        Dim sum = bytes.Sum(Function(x) CInt(x)) And 255
        bytes.Add(CByte(If(intelType < 0, 255 - sum, (256 - sum) And 255)))
        Return start & String.Concat(bytes.Select(Function(x) x.ToString("X2"))) & CrLf
    End Function
End Module
