' Stand-in for the programmer device: the command sets of the other models PL2260+ drives
' (Stag3000, Minato1866/1890A, Digelec804-5, XPRO1 and the E-H 4A gang copier), each answering
' in the form its callers in the program parse, from the same RAM and socket image.

Partial Module Programmer
    Private RamEnd As Integer                   ' Stag3000 "SE": last RAM address of the range
    Private DevEnd As Integer                   ' Minato: last device address (words)
    Private OptionStep As Integer = -1          ' XPRO1 "/O" options dialogue, -1 when not in it
    Private ReadOnly OptionNames() As String = {"USB MODE", "WRITE 2816 SPECIAL", "BLANK TEST"}
    Private ReadOnly OptionOn() As Boolean = {True, False, True}
    Private Algorithm As String = "NONE"
    Private DumpAt As Integer                   ' XPRO1: address of the page "D" shows
    Private FillPending As Boolean
    Private LoadPending As Boolean
    Private Master(), Copy() As Byte            ' E-H 4A sockets; its RAM is Ram
    Private Dump As String = "6"

    Private Sub Escape()
        Select Case Family
            Case "xpro1" : OptionStep = -1 : FillPending = False : SendText(CrLf & "*")
            Case "minato" : MinatoOk()
            Case "4a"
            Case Else : Ok()
        End Select
    End Sub

    Private Function Hx4(v As Long) As String
        Return Hex(v And &HFFFF).PadLeft(4, "0"c)
    End Function

    Private Function Sum(data() As Byte, start As Integer, n As Integer) As Long
        Dim s As Long = 0
        For i = start To start + n - 1
            s += data(i)
        Next
        Return s
    End Function

    ' RAM start, device start and byte count of the range set, or the error code.
    Private Function Span(ByRef ram0 As Integer, ByRef dev0 As Integer, ByRef n As Integer) As String
        If Dev Is Nothing Then Return "30"
        ram0 = RamStart : dev0 = DevStart : n = Math.Min(Block, Dev.Bytes - DevStart)
        If Dev.Logic Then ram0 = 0 : dev0 = 0 : n = Dev.Bytes
        If n <= 0 OrElse ram0 < 0 OrElse ram0 + n > Ram.Length Then Return "31"
        Return ""
    End Function

    ' B blank check, L read, P program, V verify, E erase over the range set; "" or the error code.
    Private Function Operation(op As String) As String
        Dim ram0, dev0, n As Integer
        Dim code = Span(ram0, dev0, n)
        If code <> "" Then Return code
        If op = "E" Then
            For i = 0 To Image.Length - 1
                Image(i) = Dev.Blank
            Next
            Return ""
        End If
        Return Burn(op, ram0, dev0, n)
    End Function

    Private Function DeviceText() As String
        If Dev Is Nothing Then Return Nothing
        Return NoF(Hex(Dev.Size - 1)) & "/" & Dev.Width & "/" & If(Dev.Logic, "0", "1")
    End Function

    Private Function Find(family As String, code As String) As Part
        Return Parts.Find(Function(p) p.Family = family AndAlso p.Code = code.Replace("/", ""))
    End Function

    Private Sub FillAll(value As Byte)
        For i = 0 To Ram.Length - 1
            Ram(i) = value
        Next
    End Sub

    ' CRC-16 (polynomial A001, reflected) of a RAM range.
    Private Function Crc16(start As Integer, n As Integer) As Integer
        Dim crc = 0
        For i = start To start + n - 1
            crc = crc Xor Ram(i)
            For k = 1 To 8
                crc = If((crc And 1) <> 0, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Return crc
    End Function

#Region "Stag3000"
    ' Replies: CR LF, the data line if any, the two-digit status ("00" = done, else the error
    ' code) and the prompt ">" with nothing after it.
    Private Sub StagReply(Optional data As String = "", Optional status As String = "00")
        SendText(CrLf & If(data = "", "", data & CrLf) & status & CrLf & ">")
    End Sub

    Private Sub StagCommand(cmd As String)
        Dim arg = If(cmd.Length > 2, cmd.Substring(2).Trim(), "")
        Dim code As String
        Select Case True
            Case cmd = "", cmd = "H0", cmd = "X" : StagReply()
            Case cmd = "R6" : StagReply(Version)
            Case cmd = "R1" : StagReply(If(Dev IsNot Nothing AndAlso Dev.Logic, "3", "2"))
            Case cmd = "R5" : StagReply(CStr(Ram.Length \ 1024))
            Case cmd = "R9"
                If Dev Is Nothing Then StagReply(, "30") Else StagReply(DeviceText())
            Case cmd = "R7", cmd = "R4"
                If RamStart > RamEnd OrElse RamEnd >= Ram.Length Then StagReply(, "31") : Return
                Dim n = RamEnd - RamStart + 1
                StagReply(If(cmd = "R7", Hex(Sum(Ram, RamStart, n)).PadLeft(8, "0"c), Hx4(Crc16(RamStart, n))))
            Case cmd.StartsWith("S0")
                If arg = "66049" Then StagReply() : Return
                Dim p = Find("stag", arg)
                If p Is Nothing Then StagReply(, "30") : Return
                PickPart(p)
                RamEnd = RamStart + Block - 1
                StagReply()
            Case cmd.StartsWith("D")
                ' "D" + company (3 characters) + " " + part number (11 characters) names the part chosen.
                If Dev Is Nothing OrElse cmd.Substring(1) <> (Left(Dev.Company, 3) & " " & Left(Dev.Name, 11)).ToUpperInvariant() Then StagReply(, "30") Else StagReply()
            Case cmd.StartsWith("SR"), cmd.StartsWith("SE"), cmd.StartsWith("SD"), cmd.StartsWith("SO")
                Dim v = Hx(arg)
                If cmd(1) <> "O"c AndAlso v >= Ram.Length Then StagReply(, "31") : Return
                Select Case cmd(1)
                    Case "R"c : RamStart = CInt(v)
                    Case "E"c : RamEnd = CInt(v)
                    Case "D"c : DevStart = CInt(v)
                    Case "O"c : IoOffset = v
                End Select
                Block = RamEnd - RamStart + 1
                StagReply()
            Case cmd.StartsWith("S1") : Fmt = arg : StagReply()
            Case cmd.StartsWith("S3") : SecFuse = arg : StagReply()
            Case cmd = "E", cmd = "P0", cmd = "V", cmd = "L"
                code = Operation(If(cmd = "E", "B", cmd.Substring(0, 1)))
                If code = "" Then StagReply() Else StagReply(, code)
            Case cmd.StartsWith("F") AndAlso cmd.Length = 3
                FillAll(CByte(Hx(cmd.Substring(1)))) : StagReply()
            Case cmd = "I"
                LoadError = ""
                If Not If(Fmt = "A", LoadStagBinary(), StagText() <> "" AndAlso LoadText(StagText())) Then
                    If LoadError = "" Then LoadError = "40"
                    Do While NextByte(300) >= 0
                    Loop
                End If
                StagReply(, If(LoadError = "", "00", LoadError))
            Case cmd = "O"
                If Fmt <> "A" AndAlso StagText() = "" Then StagReply(, "40") : Return
                If RamStart > RamEnd OrElse RamEnd >= Ram.Length Then StagReply(, "31") : Return
                If Fmt <> "A" Then SendRam(StagText()) : Return
                Send(StagBinary(RamStart, RamEnd - RamStart + 1))
                StagReply()
            Case Else : StagReply(, "40")
        End Select
    End Sub

    ' The Stag's text formats (S1 4 Intel hex, S1 5 Motorola S1, S1 7 Extended Tek hex) as the
    ' stand-in's own codes.
    Private Function StagText() As String
        Return If(Fmt = "4", "83", If(Fmt = "5", "82", If(Fmt = "7", "86", "")))
    End Function

    ' Stag binary (format A): 01, length (4 bytes), RAM address (4 nibbles), the data with a
    ' check byte after each 1024 bytes and after the last, the check bringing the running sum of
    ' everything after the 01 to 0 mod 256; trailer 01 00 00 00 00 "STAG" D1.
    Private Function LoadStagBinary() As Boolean
        Dim first = Take()
        If first = 10 Then first = Take()       ' the LF that ends "I" CR LF
        If first <> 1 Then Return False
        Dim n As Long = 0, addr As Long = 0, s As Long = 0, b As Integer
        For i = 1 To 4
            b = Take() : If b < 0 Then Return False
            n = n * 256 + b : s += b
        Next
        For i = 1 To 4
            b = Take() : If b < 0 OrElse b > 15 Then Return False
            addr = addr * 16 + b : s += b
        Next
        For p As Long = 0 To n - 1
            b = Take() : If b < 0 Then Return False
            If addr + p < Ram.Length Then Ram(CInt(addr + p)) = CByte(b) Else If LoadError = "" Then LoadError = "31"
            s += b
            If (p + 1) Mod 1024 = 0 OrElse p = n - 1 Then
                Dim check = Take() : If check < 0 Then Return False
                If ((s + check) And 255) <> 0 AndAlso LoadError = "" Then LoadError = "40"
                s = s And 255
            End If
        Next
        For i = 1 To 10
            If Take() < 0 Then Return False
        Next
        Return True
    End Function

    Private Function StagBinary(start As Integer, n As Integer) As Byte()
        Dim out As New List(Of Byte) From {1, CByte(n >> 24), CByte((n >> 16) And 255), CByte((n >> 8) And 255), CByte(n And 255)}
        For Each ch In Hex(start And &HFFFF).PadLeft(4, "0"c)
            out.Add(CByte(Convert.ToInt32(ch.ToString(), 16)))
        Next
        Dim s As Long = out.Skip(1).Sum(Function(x) CLng(x))
        For p = 0 To n - 1
            out.Add(Ram(start + p)) : s += Ram(start + p)
            If (p + 1) Mod 1024 = 0 OrElse p = n - 1 Then
                out.Add(CByte((256 - (s And 255)) And 255))
                s = s And 255
            End If
        Next
        out.AddRange({1, 0, 0, 0, 0, 83, 84, 65, 71, 209})
        Return out.ToArray()
    End Function
#End Region

#Region "Minato1866 / Minato1890A"
    ' Replies: the data line if any, then the prompt ">" CR LF; a failure is "F" (then "X").
    Private Sub MinatoOk(Optional data As String = "")
        SendText(If(data = "", "", data & CrLf) & ">" & CrLf)
    End Sub

    Private Function WordBytes() As Integer
        Return If(Dev Is Nothing, 1, (Dev.Width + 7) \ 8)
    End Function

    Private Sub SetMinatoBlock()
        Block = (DevEnd - DevStart + 1) * WordBytes()
    End Sub

    Private Sub MinatoCommand(cmd As String)
        Dim is1866 = Model = "Minato1866"
        Dim args = If(cmd.Length > 2, cmd.Substring(2), "").Split(","c)
        Dim code As String
        Select Case True
            Case cmd = "" : MinatoOk()
            Case cmd = "MD"
                If is1866 Then MinatoOk() Else MinatoOk(Hex(DevStart) & " " & Hex(DevEnd) & " " & Hex(RamStart))
            Case cmd.StartsWith("MD") AndAlso args.Length = 3
                Dim d0 = Hx(args(0)), d1 = Hx(args(1)), r0 = Hx(args(2))
                If r0 >= Ram.Length OrElse d1 < d0 OrElse r0 + (d1 - d0 + 1) * WordBytes() > Ram.Length Then Fail("31") : Return
                DevStart = CInt(d0) : DevEnd = CInt(d1) : RamStart = CInt(r0) : SetMinatoBlock() : MinatoOk()
            Case cmd.StartsWith("MR") AndAlso is1866
                If Hx(args(0)) >= Ram.Length Then Fail("31") : Return
                Dim old = RamStart
                RamStart = CInt(Hx(args(0))) : MinatoOk(Hex(old).PadLeft(4, "0"c))
            Case cmd.StartsWith("MS") AndAlso is1866 : DevStart = CInt(Hx(args(0))) : SetMinatoBlock() : MinatoOk()
            Case cmd.StartsWith("MP") AndAlso is1866 : DevEnd = CInt(Hx(args(0))) : SetMinatoBlock() : MinatoOk()
            Case cmd.StartsWith("N")
                Dim p = Find("minato", cmd.Substring(1))
                If p Is Nothing Then Fail("30") : Return
                PickPart(p)
                DevStart = 0 : DevEnd = p.Size - 1 : SetMinatoBlock()
                MinatoOk()
            Case cmd = "A" AndAlso Not is1866
                If Dev Is Nothing Then Fail("30") Else MinatoOk("A " & Dev.Width.ToString("00"))
            Case cmd = "R" AndAlso is1866
                If Dev Is Nothing Then Fail("30") Else MinatoOk(DeviceText())
            Case cmd.StartsWith("S") AndAlso cmd.Length = 2
                If MinatoFormat(cmd.Substring(1)) = "" Then Fail("40") : Return
                Fmt = cmd.Substring(1) : MinatoOk()
            Case cmd = "B0", cmd = "BO"
                Dim ram0, dev0, n As Integer
                code = Span(ram0, dev0, n)
                If code <> "" Then Fail(code) : Return
                Dim x = 0
                For i = ram0 To ram0 + n - 1
                    x = x Xor Ram(i)
                Next
                MinatoOk(Hx4(Sum(Ram, ram0, n)) & "," & Hex(x).PadLeft(2, "0"c))
            Case cmd = "B", cmd = "OP", cmd = "W", cmd = "V", cmd = "Z"
                code = Operation(If(cmd = "OP", "L", If(cmd = "W", "P", If(cmd = "Z", "E", cmd))))
                If code = "" Then MinatoOk() Else Fail(code)
            Case cmd.StartsWith("F") AndAlso cmd.Split(","c).Length = 3
                Dim f = cmd.Substring(1).Split(","c)
                Dim a0 = Hx(f(0)), a1 = Hx(f(1))
                If a1 < a0 OrElse a1 >= Ram.Length Then Fail("31") : Return
                For i = a0 To a1
                    Ram(CInt(i)) = CByte(Hx(f(2)) And 255)
                Next
                MinatoOk()
            Case cmd = "RL", cmd.StartsWith("RL0,")
                LoadError = ""
                Dim ended As Boolean
                If MinatoFormat(Fmt).StartsWith("8") Then
                    ended = LoadText(MinatoFormat(Fmt))
                ElseIf cmd = "RL" Then
                    ended = Fmt = "7" AndAlso LoadFormatted()
                Else
                    Dim n = Hx(cmd.Substring(4)) + 1
                    ended = True
                    For i As Long = 0 To n - 1
                        Dim b = Take()
                        If b < 0 Then ended = False : Exit For
                        Put(i, b)
                    Next
                End If
                If Not ended AndAlso LoadError = "" Then LoadError = "40"
                If LoadError = "" Then SendText("#") : Return
                Do While NextByte(300) >= 0
                Loop
                LastError = LoadError : SendText("F" & CrLf & "#")
            Case cmd.StartsWith("P") AndAlso cmd.Contains(",")
                Dim f = cmd.Substring(1).Split(","c)
                Dim a0 = CInt(Hx(f(0))), a1 = CInt(Hx(f(1)))
                If a1 < a0 OrElse a1 >= Ram.Length Then Fail("31") : Return
                Dim data(a1 - a0) As Byte
                Array.Copy(Ram, a0, data, 0, data.Length)
                If is1866 Then SendText(CrLf & ChrW(18))
                If MinatoFormat(Fmt).StartsWith("8") Then
                    SendRam(MinatoFormat(Fmt), a0, data.Length)
                Else
                    Send(If(is1866, Formatted(data), data))
                End If
            Case cmd = "O"
                Dim ram0, dev0, n As Integer
                code = Span(ram0, dev0, n)
                If code <> "" Then Fail(code) : Return
                Dim data = Ram.Skip(ram0).Take(n).ToArray()
                Send(If(Fmt = "7", Formatted(data), data))
                MinatoOk()
            Case cmd = "X" : MinatoOk(LastError) : LastError = "00"
            Case Else : Unknown()
        End Select
    End Sub

    ' The model's format codes (S<code>, its IOExtns.csv) as the stand-in's own: Intel hex 83,
    ' S-records 82, and its binary (1866 formatted 10, 1890A raw 16); "" for one it lacks.
    Private Function MinatoFormat(code As String) As String
        Dim i = If(Model = "Minato1866", "237", "14C").IndexOf(code)
        Return If(i < 0 OrElse code.Length <> 1, "", {"83", "82", If(Model = "Minato1866", "10", "16")}(i))
    End Function

    ' Format 10 as Convert16_TO_10 writes it (see LoadFormatted).
    Private Function Formatted(data() As Byte) As Byte()
        Dim n = data.Length
        Dim out As New List(Of Byte)(If(n < 65536, {8, &H1C, &H2A, &H49, 8, 0}, New Byte() {8, &H1C, &H3E, &H6B, 8, 0}))
        For Each ch In Hex(n).PadLeft(8, "0"c).Substring(If(n < 65536, 4, 0))
            out.Add(CByte(Convert.ToInt32(ch.ToString(), 16)))
        Next
        out.Add(255)
        out.AddRange(data)
        Dim s = data.Sum(Function(x) CLng(x)) And &HFFFF
        out.AddRange({0, 0, CByte(s >> 8), CByte(s And 255)})
        Return out.ToArray()
    End Function
#End Region

#Region "Digelec804-5"
    ' The generic command letters with 4-digit addresses, plus "&" identity, "s" device sum and
    ' "_" clear RAM. Its formats are text (7-bit line): 10 Intel hex, 11/31 Motorola S-records.
    Private Sub DigelecCommand(raw As String)
        Select Case raw
            Case "#", "" : Ok() : Return
            Case "&" : Ok("u2000 s" & Version & " r" & Hex(Ram.Length \ 1024).PadLeft(4, "0"c)) : Return
            Case "s"
                Dim ram0, dev0, n As Integer
                Dim code = Span(ram0, dev0, n)
                If code <> "" Then Fail(code) Else Ok(Hx4(Sum(Image, dev0, n)))
                Return
            Case "_" : FillAll(0) : Ok() : Return
        End Select
        Dim cmd = raw.ToUpperInvariant()
        Dim op = cmd.Substring(cmd.Length - 1), arg = cmd.Substring(0, cmd.Length - 1)
        Select Case op
            Case "@" : SelectPart(Find("digelec", arg))
            Case "A"
                Dim f = arg.TrimStart("0"c)
                If f <> "10" AndAlso f <> "11" AndAlso f <> "31" Then Fail("40") Else Fmt = f : Ok()
            Case "I" : LoadRam(If(Fmt = "10", "83", "82"))
            Case "O" : SendRam(If(Fmt = "10", "83", "82"))
            Case "U", "<", ";", ":", "W", "R", "B", "L", "P", "V", "S", "X", "^" : DataIoCommand(cmd)
            Case Else : Unknown()
        End Select
    End Sub
#End Region

#Region "XPRO1"
    ' Replies end with the prompt "*"; the options dialogue answers each line with the option and
    ' its value (Y/N) as the last character. A failure is "F" (then "X"), "?" not understood.
    Private Sub XOk(Optional text As String = "")
        SendText(If(text = "", "", text & CrLf) & "*")
    End Sub

    Private Function OptionLine() As String
        Return OptionNames(OptionStep) & "? " & If(OptionOn(OptionStep), "Y", "N")
    End Function

    Private Sub XproCommand(raw As String)
        If OptionStep >= 0 Then
            If raw = " " Then OptionOn(OptionStep) = Not OptionOn(OptionStep) : SendText(OptionLine()) : Return
            OptionStep += 1
            If OptionStep < OptionNames.Length Then SendText(CrLf & OptionLine()) Else OptionStep = -1 : XOk()
            Return
        End If
        Dim cmd = raw.Trim().ToUpperInvariant()
        If FillPending AndAlso cmd <> "" Then
            FillPending = False
            FillAll(CByte(Hx(cmd) And 255)) : XOk("FILLED " & cmd) : Return
        End If
        If LoadPending Then LoadPending = False : XOk(If(LoadError = "", "LOAD OK", "?LOAD ERROR " & LoadError)) : Return
        Dim ram0, dev0, n As Integer
        Select Case True
            Case cmd = "", cmd = ";" : XOk()
            Case cmd = "G" : XOk(Version)
            Case cmd = "/A" : XOk(Algorithm & " ALGORITHM")
            Case cmd.StartsWith("/S")
                Dim p = Find("xpro1", cmd.Substring(2))
                If p Is Nothing Then Fail("30") : Return
                PickPart(p) : RamStart = 0 : Block = p.Bytes
                XOk(p.Name)
            Case cmd = "/O" : OptionStep = 0 : SendText("PRE-PROGRAM OPTIONS" & CrLf & OptionLine())
            Case cmd = "Y", cmd = "I", cmd = "M" : Fmt = cmd : XOk()
            Case cmd = "C"
                Dim code = Span(ram0, dev0, n)
                If code <> "" Then Fail(code) Else XOk("SUM = " & Hx4(Sum(Ram, ram0, n)) & "h")
            Case cmd = "B", cmd = "L", cmd = "P", cmd = "V", cmd = "E"
                Dim code = Operation(cmd)
                If code <> "" Then Fail(code) : Return
                Span(ram0, dev0, n)
                XOk(If(cmd = "E", "ERASED", "OK, SUM = " & Hx4(Sum(Ram, ram0, n)) & "h"))
            Case cmd = "F" : FillPending = True : SendText("FILL VALUE? ")
            Case cmd = "O"
                Dim code = Span(ram0, dev0, n)
                If code <> "" Then Fail(code) Else SendRam(XproFormat(), ram0, n)
            Case cmd = "D" OrElse (cmd.Length = 4 AndAlso Hx(cmd) >= 0)
                If cmd <> "D" Then DumpAt = CInt(Hx(cmd))
                XproDump(DumpAt)
            Case cmd = "X" : XOk(LastError) : LastError = "00"
            Case Else : Unknown()
        End Select
    End Sub

    ' "T": the data follows at once, without CR, until the line goes quiet, then the key that ends
    ' it: LF after an algorithm file (its first word names it, frmmainMenu.9.vb XPRO1_AlgoCheck),
    ' CR after data for RAM from address 0 in the format set (frmMainMenu.19.vb). The result is
    ' the reply to the next line, "?" first when the load failed (the XPRO1's failure reply).
    Private Sub XproLoad()
        Dim data As New List(Of Byte)
        Dim b = NextByte(2000)
        Do While b >= 0
            data.Add(CByte(b)) : b = NextByte(100)
        Loop
        LoadError = If(data.Count = 0, "40", "")
        If NextByte(5000) = 10 Then
            Dim name = Encoding.ASCII.GetString(data.ToArray()).Split(New Char() {" "c, vbCr, vbLf}, 2)(0)
            If name <> "" Then Algorithm = name & ".ALG"
        ElseIf XproFormat() <> "16" Then
            Replay = New Queue(Of Byte)(data)
            If Not LoadText(XproFormat()) AndAlso LoadError = "" Then LoadError = "40"
            Replay = Nothing
        ElseIf data.Count > Ram.Length Then
            LoadError = "31"
        Else
            data.CopyTo(Ram)
        End If
        LoadPending = True
    End Sub

    ' The XPRO1's format letters (Y binary, I Intel 32-bit hex, M Motorola S) as the stand-in's codes.
    Private Function XproFormat() As String
        Return If(Fmt = "I", "88", If(Fmt = "M", "87", "16"))
    End Function

    ' "D" / "<addr>": after a blank line, a page of 256 bytes as text lines of 72 characters,
    ' "(AAAAA) hh hh ... hh text", 16 a line (frmHexEdit.3.vb cuts them at fixed places).
    Private Sub XproDump(start As Integer)
        Dim text As New StringBuilder(CrLf & CrLf)
        For a = start To Math.Min(start + 255, Ram.Length - 1) Step 16
            text.Append("(" & Hex(a).PadLeft(5, "0"c) & ") ")
            text.Append(String.Join(" ", Ram.Skip(a).Take(16).Select(Function(x) x.ToString("X2"))))
            text.Append(" " & New String(Ram.Skip(a).Take(16).Select(Function(x) If(x >= 32 AndAlso x < 127, ChrW(x), "."c)).ToArray()) & CrLf)
        Next
        XOk(text.ToString().TrimEnd())
    End Sub

    ' "X" as a key: with CR at once the error code; else the edit "X<address>", the address ending
    ' at CR or when the line goes quiet, then two hex digits a byte from that address on until CR.
    ' The edit is not answered (SaveTo_XPRO1 reads no reply).
    Private Sub XproEdit()
        Dim b = NextByte(2000)
        If b = 13 Then XproCommand("X") : Return
        Dim addr As New StringBuilder
        Do While b >= 0 AndAlso b <> 13
            addr.Append(ChrW(b)) : b = NextByte(100)
        Loop
        Dim a As Integer
        If Not Integer.TryParse(addr.ToString().Trim(), Globalization.NumberStyles.HexNumber, Nothing, a) Then Unknown() : Return
        DumpAt = a
        Dim pair As New StringBuilder, v As Byte
        b = NextByte(2000)
        Do While b >= 0 AndAlso b <> 13
            pair.Append(ChrW(b))
            If pair.Length = 2 Then
                If Byte.TryParse(pair.ToString(), Globalization.NumberStyles.HexNumber, Nothing, v) AndAlso a < Ram.Length Then Ram(a) = v
                a += 1 : pair.Clear()
            End If
            b = NextByte(2000)
        Loop
    End Sub
#End Region

#Region "E-H 4A"
    ' Address space: RAM 0000-1FFF, MASTER socket 2000-3FFF, COPY socket 4000-5FFF. Devices D1-D9
    ' from devices.txt (family 4a); replies are text lines, checksums 4 hex digits first.
    Private Function Area(a As Long, ByRef data() As Byte) As Integer
        If Master Is Nothing Then
            Master = Enumerable.Repeat(CByte(255), &H2000).ToArray()
            If ImageFile IsNot Nothing Then Array.Copy(ImageFile, Master, Math.Min(ImageFile.Length, Master.Length))
            Copy = Enumerable.Repeat(CByte(255), &H2000).ToArray()
        End If
        data = If(a < &H2000, Ram, If(a < &H4000, Master, Copy))
        Return CInt(a And &H1FFF)
    End Function

    Private Sub EhReply(text As String)
        SendText(text & CrLf)
    End Sub

    Private Sub EhCommand(cmd As String)
        Dim m(), c() As Byte
        Area(0, m)
        Dim n = If(Dev Is Nothing, 0, Dev.Bytes)
        If LoadPending Then
            LoadPending = False
            Dim blk = CInt(Val(cmd))
            If blk < 1 OrElse blk * &H800 > n Then EhReply("ERR 31") : Return
            Array.Copy(Master, (blk - 1) * &H800, Ram, (blk - 1) * &H800, &H800)
            EhReply(Hx4(Sum(Ram, (blk - 1) * &H800, &H800)))
            Return
        End If
        If cmd.StartsWith("D") AndAlso cmd.Length = 2 Then
            Dev = Find("4a", cmd)
            EhReply(If(Dev Is Nothing, "ERR 30", cmd & " " & Dev.Name)) : Return
        End If
        If cmd = "C7" OrElse cmd = "" Then Return
        If cmd = "C6L0S0S" Then EhReply("REMOTE") : Return
        If cmd = "R" OrElse cmd = "S" Then EhReply("READY") : Return
        If cmd = "BP5" OrElse cmd = "BP6" Then Dump = cmd.Substring(2) : EhReply(cmd) : Return
        If Dev Is Nothing Then EhReply("ERR 30") : Return
        Select Case True
            Case cmd = "L"
                If n > &H800 Then LoadPending = True : EhReply("BLOCK?") : Return
                Array.Copy(Master, Ram, n) : EhReply(Hx4(Sum(Ram, 0, n)))
            Case cmd = "C1" : EhReply(Hx4(Sum(Ram, 0, n)))
            Case cmd = "C2" : EhReply(Hx4(Sum(Master, 0, n)))
            Case cmd = "C3" : EhReply(Hx4(Sum(Copy, 0, n)))
            Case cmd = "P"
                For i = 0 To n - 1
                    If (Copy(i) And Ram(i)) <> Ram(i) Then EhReply("ERR 21") : Return
                Next
                Array.Copy(Ram, Copy, n) : EhReply("PROG OK " & Hx4(Sum(Copy, 0, n)))
            Case cmd = "V", cmd = "EL", cmd.StartsWith("AV")
                Dim a = If(cmd = "V", Master, Ram), b = If(cmd = "EL", Master, Copy)
                Dim start = 0, len = n
                If cmd.Length = 3 Then start = (CInt(Val(cmd.Substring(2))) - 1) * &H800 : len = &H800
                For i = start To Math.Min(start + len, n) - 1
                    If a(i) <> b(i) Then EhReply("ERR 22 " & Hex(i).PadLeft(4, "0"c)) : Return
                Next
                EhReply("VERIFY OK")
            Case cmd.StartsWith("AP") AndAlso cmd.EndsWith("S")
                Dim f = cmd.Substring(2, cmd.Length - 3).Split("S"c)
                If f.Length <> 3 Then EhReply("?") : Return
                Dim a0 = Hx(f(0)), a1 = Hx(f(1)), d0 = Hx(f(2))
                If a1 < a0 OrElse a1 >= &H6000 OrElse d0 + a1 - a0 >= &H6000 OrElse (a0 And &HE000) <> (a1 And &HE000) Then EhReply("ERR 31") : Return
                Dim i0 = Area(a0, m), j0 = Area(d0, c)
                If j0 + a1 - a0 >= &H2000 Then EhReply("ERR 31") : Return
                Array.Copy(m, i0, c, j0, a1 - a0 + 1)
                EhReply(Hx4(Sum(c, j0, CInt(a1 - a0 + 1))))
            Case cmd = "BS", cmd = "BPBS"
                Dim text As New StringBuilder
                For p = 0 To n - 1 Step 16
                    Dim rec = Ram.Skip(p).Take(16).ToArray()
                    If Dump = "5" Then
                        text.Append(Record(":", 2, p, rec, 0))
                    Else
                        text.Append(Hex(p).PadLeft(4, "0"c) & " " & String.Join(" ", rec.Select(Function(x) x.ToString("X2"))) & CrLf)
                    End If
                Next
                If Dump = "5" Then text.Append(":00000001FF" & CrLf)
                SendText(text.ToString())
            Case Else : EhReply("?")
        End Select
    End Sub
#End Region
End Module
