' Stand-in for the programmer device that PL2260+ drives over a serial line (DESIGN.md, stand-in 1).
' It reads the program's bytes from standard input and writes its replies to standard output;
' socat puts it behind a pseudo-terminal. It keeps programmer RAM and the image of the device in
' its socket, and every result (sums, blank check, verify, transfers) is computed from them.
' Models: the generic family and the UniFamily, chosen with --model by the program's model name;
' Models.vb holds the other models (Stag3000, Minato, Digelec, XPRO1, E-H 4A).

Public Class Part
    ''' <summary>
    ''' A background thread puts each byte of standard input into a blocking queue. Run takes the
    ''' bytes one at a time and builds a line from the printable characters. On carriage return it
    ''' passes the line to the command handler for the family that SetModel chose from --model. The
    ''' handlers share Ram, the socket Image of the part Dev chosen from devices.txt, the RamStart,
    ''' Block and DevStart range, and LastError, which X reports and clears. Device operations fail
    ''' with code 30 until a part is selected, and Burn checks or copies bytes between Ram and
    ''' Image. Replies are "&gt;" for success, "F" for failure and "?" for unknown commands.
    ''' </summary>
    Public Family, Code, Name, Company, Kind, Id As String
    Public Size, Width, Pins As Integer

    Public ReadOnly Property Logic As Boolean
        Get
            Return Kind = "logic"
        End Get
    End Property

    Public ReadOnly Property Bytes As Integer
        Get
            Return If(Logic, Size, Size * ((Width + 7) \ 8))
        End Get
    End Property

    ' Memory parts erase to FF and program towards 0; fuse maps start at 0 and program towards 1.
    Public ReadOnly Property Blank As Byte
        Get
            Return If(Logic, 0, 255)
        End Get
    End Property
End Class

Partial Module Programmer
    Const CrLf As String = vbCr & vbLf
    Private ReadOnly Inbox As New BlockingCollection(Of Integer)
    Private ReadOnly Output As Stream = Console.OpenStandardOutput()
    Private Parts As New List(Of Part)

    Private Model, Family, Version, PakConfig As String
    Private Ram() As Byte
    Private Image() As Byte
    Private ImageFile() As Byte
    Private Dev As Part
    Private Company As String = ""
    Private RamStart, Block, DevStart As Integer
    Private IoOffset As Long = &HFFFFFFFFL
    Private RecLen As Integer = 16
    Private Fmt As String = "10"
    Private IoTimeout As Integer = 2
    Private LastError As String = "00"
    Private Pending As String = ""
    Private Terminal As String = ""
    Private SysBits As Integer = 64, EidCheck As String = "1", SecFuse As String = "0"

    Sub Main(args() As String)
        Dim imagePath As String = Nothing
        For i = 0 To args.Length - 2
            If args(i) = "--model" Then Model = args(i + 1)
            If args(i) = "--image" Then imagePath = args(i + 1)
        Next
        If Not SetModel(Model) Then
            Console.Error.WriteLine("usage: Programmer.exe --model <model name> [--image <file>]")
            Environment.Exit(2)
        End If
        If imagePath IsNot Nothing Then ImageFile = File.ReadAllBytes(imagePath)
        LoadParts(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "devices.txt"))
        Dim t As New Thread(AddressOf ReadInput) With {.IsBackground = True}
        t.Start()
        Run()
    End Sub

    ' Family, RAM size (kB), "G" version and PAK/NOVRAM configuration of each model. A later
    ' model family gets its own Case here and its own dispatcher in Run.
    Private Function SetModel(name As String) As Boolean
        Dim kb As Integer
        Select Case name
            Case "UniSite", "2900", "3900", "AutoSite"
                Family = "uni" : kb = 1024 : Version = "950"
            Case "UniPak", "UniPak2", "UniPak2B", "GangPak", "MOSPak", "LogicPak", "1Pak"
                Family = "generic" : kb = 256 : Version = "V5.2"
            Case "201", "Model 60"
                Family = "generic" : kb = 128 : Version = "V3.4"
            Case "212", "Series 22", "Series 22A+FORD"
                Family = "generic" : kb = 256 : Version = "V4.1"
            Case "280", "288"
                Family = "generic" : kb = 512 : Version = "V2.6"
            Case "Series 1000", "PSX500/1000"
                Family = "generic" : kb = 1024 : Version = "0412"
            Case "Stag3000"
                Family = "stag" : kb = 256 : Version = "23.0"
            Case "Minato1866"
                Family = "minato" : kb = 64 : Version = "1866A"
            Case "Minato1890A"
                Family = "minato" : kb = 512 : Version = "1890A"
            Case "Digelec804-5"
                Family = "digelec" : kb = 256 : Version = "0105"
            Case "LogDev-XPRO1_UM1", "LogDev-XPRO1_GD32", "XPRO1_UM1", "XPRO1_GD32"
                Family = "xpro1" : kb = 256 : Version = "V2.1"
            Case "4A"
                Family = "4a" : kb = 8 : Version = "4A"
            Case Else
                Return False
        End Select
        Select Case name
            Case "UniPak" : PakConfig = "UPAK 21"
            Case "LogicPak" : PakConfig = CrLf & "LOGICPAK V3.3" & CrLf & "ADAPTER 20 PIN DIP" & CrLf
            Case "Model 60" : PakConfig = "NOVRAM 01"
            Case "UniPak2", "UniPak2B", "GangPak", "MOSPak" : PakConfig = UCase(name) & " V2.1"
        End Select
        ReDim Ram(kb * 1024 - 1)
        Block = 2
        Return True
    End Function

    Private Sub LoadParts(file As String)
        For Each row In IO.File.ReadAllLines(file)
            Dim f = row.Split(New Char() {" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
            If f.Length < 9 OrElse f(0).StartsWith("#") Then Continue For
            Parts.Add(New Part With {.Family = f(0), .Code = f(1).Replace("/", ""), .Name = f(2), .Company = f(3),
                      .Kind = f(4), .Size = CInt(f(5)), .Width = CInt(f(6)), .Pins = CInt(f(7)), .Id = f(8)})
        Next
    End Sub

    Private Sub ReadInput()
        Dim stdin = Console.OpenStandardInput()
        Dim b(0) As Byte
        Do While stdin.Read(b, 0, 1) = 1
            Inbox.Add(b(0))
        Loop
        Inbox.Add(-1)
    End Sub

    ' Next byte from the line; -2 when none comes within ms milliseconds. The program ends with
    ' its input.
    Private Function NextByte(ms As Integer) As Integer
        Dim v As Integer
        If Not Inbox.TryTake(v, ms) Then Return -2
        If v = -1 Then Environment.Exit(0)
        Return v
    End Function

    Private Sub Send(data() As Byte)
        Output.Write(data, 0, data.Length)
        Output.Flush()
    End Sub

    Private Sub SendText(s As String)
        Send(Encoding.GetEncoding(28591).GetBytes(s))
    End Sub

    Private Sub Ok(Optional data As String = "")
        SendText(data & ">" & CrLf)
    End Sub

    Private Sub Fail(code As String)
        LastError = code
        SendText("F" & CrLf)
    End Sub

    Private Sub Unknown()
        LastError = "40"
        SendText("?" & CrLf)
    End Sub

    ' Hex data never starts with "F", which the program would take for a failure reply.
    Private Function NoF(s As String) As String
        Return If(s.StartsWith("F"), "0" & s, s)
    End Function

    Private Function Hx(s As String) As Long
        Return If(s = "", 0, Convert.ToInt64(s, 16))
    End Function

    Private Sub Run()
        Dim line As New StringBuilder
        Do
            Dim c = NextByte(Timeout.Infinite)
            ' The UniFamily terminal mode (49]) echoes each key and answers as remote mode does.
            Dim echo = Terminal = "uni" AndAlso c <> 27
            If echo Then SendText(If(c = 13, CrLf, ChrW(c)))
            If Terminal <> "" AndAlso Not echo Then
                TerminalKey(c)
            ElseIf c = 27 Then
                line.Clear() : Pending = "" : Escape()
            ElseIf Family = "xpro1" AndAlso c = AscW("T"c) AndAlso line.Length = 0 AndAlso OptionStep < 0 Then
                XproLoad()
            ElseIf Family = "xpro1" AndAlso c = 32 AndAlso line.Length = 0 AndAlso OptionStep < 0 Then
                SendText("*")
            ElseIf Family = "xpro1" AndAlso c = AscW("X"c) AndAlso line.Length = 0 AndAlso OptionStep < 0 Then
                XproEdit()
            ElseIf c = 13 Then
                Dim raw = line.ToString()
                Dim cmd = raw.Trim().ToUpperInvariant()
                line.Clear()
                Try
                    Select Case Family
                        Case "generic", "uni" : DataIoCommand(cmd)
                        Case "stag" : StagCommand(cmd)
                        Case "minato" : MinatoCommand(cmd)
                        Case "digelec" : DigelecCommand(raw.Trim())
                        Case "xpro1" : XproCommand(raw)
                        Case "4a" : EhCommand(cmd)
                    End Select
                Catch ex As Exception
                    Unknown()
                End Try
            ElseIf c >= 32 Then
                line.Append(ChrW(c))
            End If
        Loop
    End Sub

    ' Generic family and UniFamily: "<hex argument><command letter>" or "<argument><two-char code>]".
    Private Sub DataIoCommand(cmd As String)
        If Pending <> "" Then
            Dim p = Pending
            Pending = ""
            Select Case p
                Case "C3" : SendText("NO OPTIONS" & CrLf)
                Case "A2" : FillRam(CByte(Hx(cmd) And 255))
                Case Else : Ok()
            End Select
            Return
        End If
        If cmd = "" Then Ok() : Return
        Dim isUni = Family = "uni"
        Dim op, arg As String
        If cmd.EndsWith("]") AndAlso cmd.Length >= 3 Then
            op = cmd.Substring(cmd.Length - 3) : arg = cmd.Substring(0, cmd.Length - 3)
        Else
            op = cmd.Substring(cmd.Length - 1) : arg = cmd.Substring(0, cmd.Length - 1)
        End If
        Select Case op
            Case "U", "=", "M"
                If op = "=" AndAlso Hx(arg) > 0 Then IoTimeout = CInt(Hx(arg))
                If op = "M" AndAlso Hx(arg) > 0 Then RecLen = CInt(Hx(arg))
                Ok()
            Case "G" : Ok(Version)
            Case "("
                If Model <> "Series 1000" AndAlso Model <> "PSX500/1000" Then Unknown() : Return
                Ok(Version & " " & If(Model = "Series 1000", "SER1000", "PSX1000"))
            Case "B2]", "B8]"
                If isUni AndAlso op = "B8]" Then
                    ' UniFamily system information, read by GetUniSite_Syst_Config.
                    Ok(String.Join(",", {Version, Version, CStr(Ram.Length \ &H10000), "64", "PSM1", "FSM1", "0300", Model, "0001", If(Dev Is Nothing, "none", Dev.Name)}))
                    Return
                End If
                If Model <> "Series 22" Then Unknown() : Return
                Ok(If(op = "B2]", "SERIES 22B", "4.1  "))
            Case "EF]"
                If PakConfig Is Nothing Then Unknown() Else Ok(PakConfig)
            Case "C3]"
                If Not Model.StartsWith("UniPak") Then Unknown() : Return
                Pending = "C3"
                SendText("C3 PROGRAM MODE OPTIONS" & CrLf)
            Case "E7]", "C2]", "C4]" : Pending = op.Substring(0, 2)
            Case "A2]"
                If arg = "" Then Pending = "A2" Else FillRam(CByte(Hx(arg) And 255))
            Case "^", "28]" : FillRam(CByte(Hx(arg) And 255))
            Case "<"
                If Hx(arg) >= Ram.Length Then Fail("31") : Return
                RamStart = CInt(Hx(arg)) : Ok()
            Case ";"
                If arg <> "" Then
                    Dim n = If(Hx(arg) = 0, &H10000L, Hx(arg))
                    If RamStart + n > Ram.Length Then Fail("31") : Return
                    Block = CInt(n)
                End If
                Ok()
            Case ":" : DevStart = CInt(Hx(arg)) : Ok()
            Case "W" : IoOffset = Hx(arg) : Ok()
            Case "A" : Fmt = If(arg.TrimStart("0"c) = "", "0", arg.TrimStart("0"c)) : Ok()
            Case "@"
                If isUni Then Unknown() Else SelectPart(Parts.Find(Function(p) p.Family = "generic" AndAlso p.Code = arg))
            Case "33]"
                If Not isUni Then Unknown() : Return
                Company = arg : Ok()
            Case "34]"
                If Not isUni Then Unknown() : Return
                SelectPart(Parts.Find(Function(p) p.Family = "uni" AndAlso p.Code = Company & arg))
            Case "R" : DeviceSize()
            Case "0B]"
                If Not isUni Then Unknown() : Return
                If Dev Is Nothing Then Fail("30") Else Ok(If(Dev.Logic, "6", "1"))
            Case "B", "L", "P", "V", "T" : DeviceOperation(op)
            Case "S", "2F]"
                If op = "2F]" AndAlso Not isUni Then Unknown() : Return
                Dim ram0 = RamStart, n = Block
                If Dev IsNot Nothing AndAlso Dev.Logic Then Ok(Hex(FuseSum()).PadLeft(8, "0"c)) : Return
                If ram0 + n > Ram.Length Then Fail("31") : Return
                Dim sum As Long = 0
                For i = ram0 To ram0 + n - 1
                    sum += Ram(i)
                Next
                Ok(Hex(sum).PadLeft(8, "0"c))
            Case "CD]", "03]"
                If op = "03]" AndAlso arg <> "2" Then SysConfig(op, arg) : Return
                If (op = "CD]") = isUni Then Unknown() : Return
                If Dev Is Nothing Then Fail("30") Else Ok(NoF(Dev.Id))
            Case "2A]", "2B]", "24]", "04]", "45]"
                If isUni Then SysConfig(op, arg) Else Unknown()
            Case "BD]", "BC]", "25]", "31]", "77]" : Ok()
            Case "X"
                Ok(LastError) : LastError = "00"
            Case "I", "EB]" : LoadRam(If(op = "EB]" OrElse (Dev IsNot Nothing AndAlso Dev.Logic), "JEDEC", Fmt))
            Case "O", "EA]" : SendRam(If(op = "EA]" OrElse (Dev IsNot Nothing AndAlso Dev.Logic), "FUSES", Fmt))
            Case "E1]"
                If Model <> "LogicPak" Then Unknown() : Return
                Terminal = "command"
                SendText(CrLf & "LOGICPAK TERMINAL" & CrLf & "COMMAND ")
            Case "49]"
                If isUni Then Terminal = "uni" : Ok() Else Unknown()
            Case "Q", "A7]", "?", ">", "\", "-", "2E]" : RamOperation(op, CInt(Hx(arg)))
            Case Else : Unknown()
        End Select
    End Sub

    Private Sub SysConfig(op As String, arg As String)
        Select Case op
            Case "2A]"
                If arg = "" Then Ok(Hex(SysBits).PadLeft(3, "0"c)) : Return
                SysBits = SysBits Or CInt(Hx(arg))
            Case "2B]"
                If arg = "" Then Ok(Hex(&H4B And Not SysBits).PadLeft(3, "0"c)) : Return
                SysBits = SysBits And Not CInt(Hx(arg))
            Case "03]"
                If arg = "" Then Ok(EidCheck) : Return
                EidCheck = arg
            Case "24]"
                If arg = "" Then Ok(SecFuse) : Return
                SecFuse = arg
        End Select
        Ok()
    End Sub

    ' A new part gets a fresh socket image (the --image file, else erased); choosing the same part
    ' again keeps what was programmed into it.
    Private Sub SelectPart(p As Part)
        If p Is Nothing Then Fail("30") : Return
        PickPart(p)
        Ok()
    End Sub

    Private Sub PickPart(p As Part)
        If p IsNot Dev Then
            Dev = p
            Image = Enumerable.Repeat(p.Blank, p.Bytes).ToArray()
            If ImageFile IsNot Nothing Then Array.Copy(ImageFile, Image, Math.Min(ImageFile.Length, Image.Length))
        End If
        DevStart = 0
        If Not p.Logic Then Block = Math.Min(p.Bytes, Ram.Length - RamStart)
    End Sub

    ' "R": "<number>/<word size or pins>/<state>", state 1 = programmed low. Each caller in the
    ' program reads the number its own way (frmMainMenu.7.vb SendFamPinOut).
    Private Sub DeviceSize()
        If Dev Is Nothing Then Fail("30") : Return
        Dim num, second As String
        If Not Dev.Logic Then
            num = Hex(Dev.Size - 1) : second = CStr(Dev.Width)
        ElseIf Family = "uni" OrElse Model = "212" Then
            num = Hex(Dev.Size) : second = CStr(Dev.Pins)
        ElseIf Model = "Model 60" Then
            num = CStr(Dev.Size - 1) : second = "8"
        ElseIf Model = "LogicPak" Then
            num = Hex(Dev.Size \ 8 - 1) : second = "8"
        Else
            num = Hex(Dev.Size - 1) : second = "1"
        End If
        Ok(NoF(num) & "/" & second & "/" & If(Dev.Logic, "0", "1"))
    End Sub

    ' Bits can only be programmed away from the blank state.
    Private Function CanProgram(d As Byte, r As Byte) As Boolean
        Return If(Dev.Blank = 255, (d And r) = r, (d Or r) = r)
    End Function

    Private Function Range(ByRef ram0 As Integer, ByRef dev0 As Integer, ByRef n As Integer) As Boolean
        If Dev Is Nothing Then Fail("30") : Return False
        If Dev.Logic Then
            ram0 = 0 : dev0 = 0 : n = Dev.Bytes
        Else
            ram0 = RamStart : dev0 = DevStart : n = Math.Min(Block, Dev.Bytes - DevStart)
        End If
        If n <= 0 OrElse ram0 + n > Ram.Length Then Fail("31") : Return False
        Return True
    End Function

    ' B blank check, L read device into RAM, P program, V verify, T illegal-bit test.
    Private Sub DeviceOperation(op As String)
        Dim ram0, dev0, n As Integer
        If Not Range(ram0, dev0, n) Then Return
        Dim code = Burn(op, ram0, dev0, n)
        If code = "" Then Ok() Else Fail(code)
    End Sub

    Private Function Burn(op As String, ram0 As Integer, dev0 As Integer, n As Integer) As String
        For i = 0 To n - 1
            Dim d = Image(dev0 + i), r = Ram(ram0 + i)
            Select Case op
                Case "B" : If d <> Dev.Blank Then Return "23"
                Case "V" : If d <> r Then Return "22"
                Case "T" : If Not CanProgram(d, r) Then Return "24"
                Case "P" : If Not CanProgram(d, r) Then Return "21"
            End Select
        Next
        If op = "L" Then Array.Copy(Image, dev0, Ram, ram0, n)
        If op = "P" Then Array.Copy(Ram, ram0, Image, dev0, n)
        Return ""
    End Function

    Private Sub FillRam(value As Byte)
        For i = 0 To Ram.Length - 1
            Ram(i) = value
        Next
        Ok()
    End Sub

    ' RAM Manipulation (frmRAMSplitShuffle) on the block at RAM start: Q swaps the nibbles of each
    ' byte, A7] (Model 60: "?") the bytes of each pair; "<mid>?" puts the even bytes at the start
    ' and the odd ones from start + mid, "<mid>>" interleaves them back; "\" copies the block to
    ' the address set with ":"; UniFamily "-" inverts it and "<hh>2E]" writes the constant hh.
    Private Sub RamOperation(op As String, mid As Integer)
        Dim n = Block, r = RamStart, old = CType(Ram.Clone(), Byte())
        If r + Math.Max(n, mid + n \ 2) > Ram.Length OrElse (op = "\" AndAlso DevStart + n > Ram.Length) Then Fail("31") : Return
        If op = "\" Then Array.Copy(old, r, Ram, DevStart, n)
        If op = "?" AndAlso mid = 0 Then op = "A7]"
        For i = 0 To n - 1
            Dim half = r + If(i Mod 2 = 0, i \ 2, mid + i \ 2)
            Select Case op
                Case "Q" : Ram(r + i) = CByte((old(r + i) Mod 16) * 16 + old(r + i) \ 16)
                Case "A7]" : If (i Xor 1) < n Then Ram(r + i) = old(r + (i Xor 1))
                Case "?" : Ram(half) = old(r + i)
                Case ">" : Ram(r + i) = old(half)
                Case "-" : Ram(r + i) = Not old(r + i)
                Case "2E]" : Ram(r + i) = CByte(mid And 255)
            End Select
        Next
        Ok()
    End Sub

    ' LogicPak terminal burn (frmMainMenu.16.vb): E1], then single keys 7, option digit, 4, CR.
    ' Its texts hold no letter F, which the program reads as an error report. ESC also ends the
    ' UniFamily terminal mode (49]).
    Private Sub TerminalKey(c As Integer)
        If c = 27 Then Terminal = "" : Ok() : Return
        Select Case Terminal
            Case "command"
                If c = AscW("7") Then
                    Terminal = "option" : SendText("7" & CrLf & "PROGRAM OPTION: ")
                ElseIf c = AscW("4") Then
                    Terminal = "armed" : SendText("4" & CrLf & "PROGRAM DEVICE - PRESS RETURN" & CrLf)
                ElseIf c = 13 Then
                    SendText(CrLf & "COMMAND ")
                End If
            Case "option"
                If c >= AscW("0") AndAlso c <= AscW("9") Then
                    SecFuse = ChrW(c) : Terminal = "command" : SendText(ChrW(c) & CrLf & "COMMAND ")
                End If
            Case "armed", "nonblank"
                If c <> 13 Then Return
                Dim ram0, dev0, n As Integer
                If Dev Is Nothing OrElse Not Dev.Logic Then
                    LastError = "30" : Terminal = "command" : SendText("F" & CrLf & "COMMAND ") : Return
                End If
                Range(ram0, dev0, n)
                If Terminal = "armed" AndAlso Burn("B", ram0, dev0, n) <> "" Then
                    Terminal = "nonblank" : SendText("NON BLANK DEVICE - RETURN TO CONTINUE" & CrLf) : Return
                End If
                Terminal = "command"
                Dim code = Burn("P", ram0, dev0, n)
                If code = "" Then code = Burn("V", ram0, dev0, n)
                If code <> "" Then LastError = code : SendText("F" & CrLf & "COMMAND ") : Return
                SendText("PROGRAMMING" & CrLf & "DONE" & CrLf & "COMMAND ")
        End Select
    End Sub
End Module
