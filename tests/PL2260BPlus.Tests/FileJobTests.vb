''' <summary>
''' File jobs: translation between data formats, format check, sums, merge, calculator and RAM
''' manipulation. The program's message boxes and file dialogs are answered by Program.Answering.
''' </summary>
Public Class FileJobTests

    ''' <summary>
    ''' Each test process gets its own folder, named by process ID, so concurrent runs do not
    ''' overwrite each other's files.
    ''' </summary>
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "pl2260-filejobs-" & Process.GetCurrentProcess().Id)

    Private Shared Function Data(ByVal size As Integer) As Byte()
        ' Byte i is (7i + i\251) mod 251 + 1, so every byte lies between 01 and FB; the i\251 term
        ' shifts the pattern by one every 251 bytes. For example, i = 0 gives 01 and i = 251 gives
        ' 02.
        Return Enumerable.Range(0, size).Select(Function(i) CByte((i * 7 + i \ 251) Mod 251 + 1)).ToArray()
    End Function

    Private Shared Function NewFile(ByVal name As String, Optional ByVal bytes As Byte() = Nothing) As String
        ' An existing file is deleted first; with no bytes, the path is returned for a file that
        ' does not exist yet, for use as a save destination.
        Directory.CreateDirectory(Dir)
        Dim p As String = Path.Combine(Dir, name)
        If File.Exists(p) Then File.Delete(p)
        If bytes IsNot Nothing Then File.WriteAllBytes(p, bytes)
        Return p
    End Function

    ''' <summary>Converts file src with File Translation and saves the copy as dest; returns the messages shown.</summary>
    Private Shared Function Translate(ByVal src As String, ByVal srcButton As String, ByVal copyButton As String,
                                      ByVal recSize As String, ByVal dest As String) As List(Of String)
        Dim x = Forms.frmXlateFormat
        ' The open dialog gets src; the source and copy types are picked by control name within
        ' their group boxes.
        Dim said As List(Of String) = Answering({"Open:" & src}, Sub()
                                                                      If Not x.Visible Then x.Show()
                                                                      x.btnSelSrc.PerformClick()
                                                                      CType(x.grpSource.Controls(srcButton), RadioButton).Checked = True
                                                                      CType(x.grpConvert.Controls(copyButton), RadioButton).Checked = True
                                                                      x.txtRcdSize.Text = recSize
                                                                      x.btnConvert.PerformClick()
                                                                  End Sub)
        ' The save dialog gets dest; the first entry of each round is dropped, so an empty result
        ' means converting and saving raised nothing further.
        Return said.Skip(1).Concat(Answering({"Save:" & dest}, Sub() x.btnSaveCopy.PerformClick()).Skip(1)).ToList()
    End Function

    <Theory>
    <InlineData("rbCopy16", "rbSrc16", 256, "16", "Absolute Binary [16]")>
    <InlineData("rbCopy11", "rbSrc11", 256, "16", "Dec Binary [11]")>
    <InlineData("rbCopy10", "rbSrc10", 300, "16", "Formatted Binary [10]")>
    <InlineData("rbCopyA", "rbSrcA", 2100, "16", "Stag Binary (A)")>
    <InlineData("rbCopy15", "rbSRC15", 4200, "16", "HiSpeed Binary (15)")>
    <InlineData("rbCopy15", "rbSRC15", 4, "16", "HiSpeed Binary (15)")>
    <InlineData("rbCopy81", "rbSrc81", 300, "16", "MOS Technology [81]")>
    <InlineData("rbCopy83", "rbSrc83", 300, "4", "Intel Intellec 8/MDS [83]")>
    <InlineData("rbCopy83", "rbSrc83", &H10100, "24", "Intel MCS-86 [88]")>
    <InlineData("rbCopy85", "rbSrc85", 300, "16", "Signetics [85]")>
    <InlineData("rbCopy86", "rbSrc86", 300, "16", "Tektronix Hex [86]")>
    <InlineData("rbCopy87", "rbSrc82", 300, "16", "EXORcisor(S1) [82]")>
    <InlineData("rbCopy87", "rbSrc82", &H10100, "32", "EXORmacs(S2) [87]")>
    <InlineData("rbCopy94", "rbSrc86", 300, "13", "Extended Tektronix Hex [94]")>
    Public Sub ExportReadsBackThroughItsImporterAndIsRecognised(ByVal copyButton As String, ByVal srcButton As String,
                                                                 ByVal size As Integer, ByVal recSize As String, ByVal recognisedAs As String)
        Dim f = MainMenu()
        Dim bytes As Byte() = Data(size)
        ' copy starts as bin itself, so the Absolute Binary case only checks that the raw file is
        ' recognised.
        Dim bin As String = NewFile("rt.bin", bytes), copy As String = bin, back As String = NewFile("rt-back.bin")
        Dim said As List(Of String)
        If copyButton <> "rbCopy16" Then ' 16 to 16 is refused as the same format
            ' The copy's extension is the record size, as in rt-rbCopy83.24, so the recognition
            ' below cannot rest on the file name.
            copy = NewFile("rt-" & copyButton & "." & recSize)
            Assert.Empty(Translate(bin, "rbSrc16", copyButton, recSize, copy))
            ' The copy goes back to plain binary through the matching importer, and the bytes must
            ' come out unchanged.
            Assert.Empty(Translate(copy, srcButton, "rbCopy16", recSize, back))
            Assert.Equal(bytes, File.ReadAllBytes(back))
        End If
        said = Answering({}, Sub()
                             f.chkSameFile.Checked = True
                             f.txtDataFile.Text = copy
                             ' With Same File checked, the I/O button works on txtDataFile and
                             ' names the format it recognises in a message.
                             f.btnIOP_Click(Nothing, Nothing)
                         End Sub)
        ' Size picks the variant: 300 bytes as Intel hex are recognised as Intellec 8/MDS [83] and
        ' as S-records as S1 [82], while 10100 hex bytes, past 64 KB, come back as MCS-86 [88] and
        ' S2 [87].
        Assert.Contains(recognisedAs, String.Join("|", said))
    End Sub

    ' The imports read S-records after leading line breaks, and Extended Tek records that no end
    ' record follows.
    <Theory>
    <InlineData("82", "|S0030000FC|S107000001020304EE|S9030000FC|")>
    <InlineData("86", "%126174000001020304|")>
    Public Sub ImportReadsRecordsOutsideTheirUsualFrame(ByVal format As String, ByVal text As String)
        Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(text.Replace("|", vbCrLf)), result As Byte() = Nothing
        Assert.Empty(Answering({}, Sub() result = If(format = "82", PL2260B_Plus.ModConvFmts.Convert82_TO_16(bytes), PL2260B_Plus.ModConvFmts.Convert86_TO_16(bytes))))
        ' Both inputs must yield exactly 01 02 03 04, with no message box.
        Assert.Equal(New Byte() {1, 2, 3, 4}, result)
    End Sub

    ''' <summary>
    ''' Reads text like "01 02 FFx10" (FF ten times, count in hex) into bytes; "|" in a file text
    ''' below is CR LF, "~" is STX and "^" is ETX.
    ''' </summary>
    Private Shared Function Hexes(ByVal spec As String) As Byte()
        Dim out As New List(Of Byte)
        For Each t As String In spec.Split(" "c)
            Dim parts As String() = t.Split("x"c)
            ' Each token is a hex byte with an optional hex count after x, so FFxC gives twelve FF
            ' bytes and 01 02 gives two bytes; tokens are split on single spaces.
            out.AddRange(Enumerable.Repeat(Convert.ToByte(parts(0), 16), If(parts.Length > 1, Convert.ToInt32(parts(1), 16), 1)))
        Next
        Return out.ToArray()
    End Function

    Private Shared Function Crc(ByVal bytes As Byte(), ByVal poly As UInteger, ByVal init As UInteger) As UInteger
        ' This is a bitwise reflected CRC: each byte is XORed into the low bits, then eight right
        ' shifts follow, XORing poly whenever a 1 bit drops out; no final XOR is applied, so
        ' callers add it.
        Dim c As UInteger = init
        For Each b As Byte In bytes
            c = c Xor b
            For k = 1 To 8
                c = If((c And 1UI) <> 0, (c >> 1) Xor poly, c >> 1)
            Next
        Next
        Return c
    End Function

    <Theory>
    <InlineData("hand.h99", ":020000040001F9|:0400000001020304F2|:00000001FF|", "Intel Hex-32 [99]", "FFx10000 01 02 03 04")>
    <InlineData("hand.s19", "S0030000FC|S107000001020304EE|S107001005060708CE|S1070014090A0B0CBA|S10700180D0E0F10A6|S9030000FC|", "Motorola EXORcisor(S1) [82]", "01 02 03 04 FFxC 05 06 07 08 09 0A 0B 0C 0D 0E 0F 10")>
    <InlineData("hand.mos", ";04000001020304000E|;04010005060708001F|;0000020002|", "MOS Technology [81]", "01 02 03 04 FFxFC 05 06 07 08")>
    <InlineData("hand.sig", ":000004080102030404|:02000418050607086C|:000000|", "Signetics [85]", "01 02 03 04 FFx1FC 05 06 07 08")>
    <InlineData("hand2.sig", ":000004080102030404|:02000418050607086C|:02080438090A0B0CF4|:000000|", "Signetics [85]", "01 02 03 04 FFx1FC 05 06 07 08 FFx4 09 0A 0B 0C")>
    <InlineData("hand.tek", "/00000404010203040A|/01000405050607081A|/00000000|", "Tektronix Hex [86]", "01 02 03 04 FFxFC 05 06 07 08")>
    <InlineData("hand.rca", "!M0000 0102030405060708090A0B0C0D0E0F10,|1112131415161718191A1B1C1D1E1F20;|", "RCA Cosmac [70]", "01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F 10 11 12 13 14 15 16 17 18 19 1A 1B 1C 1D 1E 1F 20")>
    <InlineData("hand2.rca", "!M0000 0102030405060708090A0B0C0D0E0F10,|1112131415161718" & ChrW(9) & "191A1B1C1D1E1F20;|" & ChrW(26) & "5", "RCA Cosmac [70]", "01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F 10 11 12 13 14 15 16 17 18 19 1A 1B 1C 1D 1E 1F 20")>
    <InlineData("hand.fb", "S0000X0102030405060708|X090A0B0C0D0E0F10|X1112131415161718|*", "Fairchild Fairbug [80]", "01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F 10 11 12 13 14 15 16 17 18")>
    <InlineData("hand.hex", "~$A0000,|01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F 10 |11 12 13 14 15 16 17 18 19 1A 1B 1C 1D 1E 1F 20 |^$S0210,|", "ASCII-Hex Space [50]", "01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F 10 11 12 13 14 15 16 17 18 19 1A 1B 1C 1D 1E 1F 20")>
    <InlineData("hand.oct", "~$A000000,|001 002 003 004 005 006 007 010 |011 012 013 014 015 016 017 020 |021 022 023 024 025 026 027 030 |031 032 033 034 035 036 037 040 |^$S002020,|", "ASCII-Octal Space [30]", "01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F 10 11 12 13 14 15 16 17 18 19 1A 1B 1C 1D 1E 1F 20")>
    <InlineData("hand.ti", "K0020HANDMADE7FC8AF|90000B0102B0304B0506B0708B090AB0B0CB0D0EB0F107F61DF|90010B1112B1314B1516B1718B191AB1B1CB1D1EB1F207F60CF|:|", "TI SDSMAC [90]", "01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F 10 11 12 13 14 15 16 17 18 19 1A 1B 1C 1D 1E 1F 20")>
    <InlineData("hand.rub", ChrW(127) & "123456789", "Absolute Binary [16]", "7F 31 32 33 34 35 36 37 38 39")>
    <InlineData("hand.spc", "~0000 00000001|0001 00000010|0002 00000100|0003 00001000|0004 00010000|0005 00100000|0006 01000000|0007 10000000|^|", "Spectrum STX [12]", "01 02 04 08 10 20 40 80")>
    Public Sub HandWrittenFileIsRecognisedImportedAndSummed(ByVal name As String, ByVal text As String, ByVal recognisedAs As String, ByVal expected As String)
        Dim f = MainMenu()
        ' expected holds the whole image from address 0 with gaps filled by FF: the S19 case has
        ' data at 0, 10, 14 and 18, so bytes 4 to F are twelve FF (FFxC), and the Hex-32 case puts
        ' its data at 10000, after FFx10000.
        Dim bytes As Byte() = Hexes(expected)
        ' hand.rub starts with byte 7F and must still be read as Absolute Binary, with that byte
        ' kept as data.
        Dim file As String = NewFile(name, System.Text.Encoding.ASCII.GetBytes(text.Replace("|", vbCrLf).Replace("~", Chr(2)).Replace("^", Chr(3))))
        Dim said As List(Of String) = Answering({}, Sub()
                                                    f.chkSameFile.Checked = True
                                                    f.txtDataFile.Text = file
                                                    f.btnIOP_Click(Nothing, Nothing)
                                                End Sub)
        Assert.Contains(recognisedAs, String.Join("|", said))
        Dim sum As Long = bytes.Sum(Function(b) CLng(b))
        ' The byte sum shows as eight hex digits in two groups of four; the 32-byte cases sum 1 to
        ' 20 hex, which is 528 decimal, shown as 0000 0210, and hand.hex carries the same value as
        ' $S0210.
        Assert.Equal(Hex(sum).PadLeft(8, "0"c).Insert(4, " "), OnUi(Function() f.txtFileCS.Text))
        ' CRC-32 is the reflected CRC with EDB88320, using FFFFFFFF as both start and final XOR,
        ' shown as 0x plus eight digits; CRC-16 uses A001 from 0 with no final XOR, shown as 0x
        ' plus four digits.
        Assert.Equal("0x" & Hex(Crc(bytes, &HEDB88320UI, &HFFFFFFFFUI) Xor &HFFFFFFFFUI).PadLeft(8, "0"c), OnUi(Function() f.txtCRC32.Text))
        Assert.Equal("0x" & Hex(Crc(bytes, &HA001UI, 0)).PadLeft(4, "0"c), OnUi(Function() f.txtCRC16.Text))
    End Sub

    <Theory>
    <InlineData("hand.hsb", "81 82 00 04 00 01 00 00 01 02 03 04 FF 6F 8F 90 00 02 00 00 FF FE 00", "Address Offset is [Dec] 65536; [Hex]10000")>
    <InlineData("hand.hp", "80 04 41x10 00 07 00x4 00 00 01 02 00 00 00 04 00 00 00 10 01 02 03 04", "Transfer Address [Dec]16908288, [Hex]01020000")>
    Public Sub BinaryFormatShowsItsAddress(ByVal name As String, ByVal bytes As String, ByVal shown As String)
        Dim f = MainMenu()
        Dim file As String = NewFile(name, Hexes(bytes))
        Dim said As List(Of String) = Answering({}, Sub()
                                                    f.chkSameFile.Checked = True
                                                    f.txtDataFile.Text = file
                                                    f.btnIOP_Click(Nothing, Nothing)
                                                End Sub)
        ' Only the address line is checked, and its decimal and hex forms agree: 65536 is 10000
        ' hex, and 16908288 is 01020000 hex.
        Assert.Contains(shown, String.Join("|", said))
    End Sub

    ' The S1 export's records follow its header; the S-record export widens the address for a
    ' start address that takes the data past 64 KB, and the four-digit exports wrap it.
    <Fact>
    Public Sub SRecordExportsFollowTheHeaderAndTheStartAddress()
        ' Record length and start address live on shared forms, so both are saved here and put
        ' back in Finally.
        Dim length As String = OnUi(Function() Forms.frmIOFormat.mtxtRecLength.Text)
        Dim start As String = OnUi(Function() Forms.frmXlateFormat.txtStartAddr.Text)
        Dim text = Function(export As Func(Of Byte(), Byte()), data As Byte()) OnUi(Function() System.Text.Encoding.ASCII.GetString(export(data)))
        Try
            OnUi(Sub()
                     Forms.frmIOFormat.mtxtRecLength.Text = "16"
                     Forms.frmXlateFormat.txtStartAddr.Text = "0"
                 End Sub)
            ' At start 0 with 16-byte records, the S1 export is an S0 header, one S1 record and an
            ' S9.
            Assert.Equal("S00A0000504C323236302B64|S107000001020304EE|S9030000FC|".Replace("|", vbCrLf), text(AddressOf PL2260B_Plus.ModConvFmts.Convert16_TO_82, {1, 2, 3, 4}))
            OnUi(Sub() Forms.frmXlateFormat.txtStartAddr.Text = "FFF0")
            ' The 32 bytes start at FFF0: the first 16 end at FFFF, and the next 16 begin at
            ' 10000.
            Dim lines = Function(export As Func(Of Byte(), Byte())) text(export, Enumerable.Range(1, 32).Select(Function(i) CByte(i)).ToArray()).Split({vbCrLf}, StringSplitOptions.None)
            ' The S-record export switches to S2 with six address digits, so the first two data
            ' records after the header are at 00FFF0 and 010000.
            Assert.Equal({"S21400FFF00102030405060708090A0B0C0D0E0F1074", "S2140100001112131415161718191A1B1C1D1E1F2062"},
                         lines(AddressOf PL2260B_Plus.ModConvFmts.Convert16_TO_87).Skip(1).Take(2))
            ' second is the second line of each export; with four address digits, its address
            ' 10000 wraps to 0000, and its length of 10 hex appears in each format's own field
            ' order.
            Dim second = Function(export As Func(Of Byte(), Byte())) lines(export)(1)
            Assert.StartsWith("/000010", second(AddressOf PL2260B_Plus.ModConvFmts.Convert16_TO_86))
            Assert.StartsWith(":10000000", second(AddressOf PL2260B_Plus.ModConvFmts.Convert16_TO_83c))
            Assert.StartsWith(";100000", second(AddressOf PL2260B_Plus.ModConvFmts.Convert16_TO_81))
            Assert.StartsWith(":000010", second(AddressOf PL2260B_Plus.ModConvFmts.Convert16_TO_85))
        Finally
            OnUi(Sub()
                     Forms.frmIOFormat.mtxtRecLength.Text = length
                     Forms.frmXlateFormat.txtStartAddr.Text = start
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub MergeFilesInterleavesBothWays()
        Dim f = MainMenu()
        Dim a As String = NewFile("a.bin", {1, 2, 3}), b As String = NewFile("b.bin", {&HA, &HB})
        ' The answers go, in order, to a first OK, the two open dialogs for a and b, and a Yes.
        Dim said As List(Of String) = Answering({"OK", "Open:" & a, "Open:" & b, "Yes"}, Sub()
                                                                                    If Not f.grpExtras.Visible Then f.btnShowExtras.PerformClick()
                                                                                    f.btnMergeFiles.PerformClick()
                                                                                End Sub)
        Assert.Contains("Files Saved", String.Join("|", said))
        ' The bytes interleave one by one to twice the longer length, with the shorter file padded
        ' with 0: 1,A,2,B,3,0, and swapped A,1,B,2,0,3.
        Assert.Equal(New Byte() {1, &HA, 2, &HB, 3, 0}, File.ReadAllBytes(Path.Combine(Dir, "a+b--1B.bin")))
        Assert.Equal(New Byte() {&HA, 1, &HB, 2, 0, 3}, File.ReadAllBytes(Path.Combine(Dir, "b+a--1B.bin")))
    End Sub

    <Fact>
    Public Sub CalculatorConvertsValuesFrom80000000Up()
        MainMenu()
        Dim c = Forms.frmConversion
        Dim said As List(Of String) = Answering({}, Sub()
                                                    c.Show()
                                                    ' Values from 80000000 hex up need all 32 bits
                                                    ' unsigned: 80000001 hex is 2,147,483,649, FFFFFFFE
                                                    ' is 4,294,967,294, and X2 doubles 2147483647 to
                                                    ' 4294967294, which is FFFFFFFE.
                                                    c.txtHex.Text = "80000001"
                                                    c.txtBinary.Text = "1111 1111 1111 1111 1111 1111 1111 1110"
                                                    c.txtDecimal.Text = "2147483647"
                                                    c.btnX2.PerformClick()
                                                End Sub)
        Assert.Empty(said)
        Assert.Equal("2,147,483,649", OnUi(Function() c.txtHex2Dec.Text))
        Assert.Equal("1000 0000 0000 0000 0000 0000 0000 0001", OnUi(Function() c.txtHex2Bin.Text))
        Assert.Equal("4,294,967,294", OnUi(Function() c.txtBin2Dec.Text))
        Assert.Equal("FFFFFFFE", OnUi(Function() c.txtBin2Hex.Text))
        Assert.Equal("4294967294", OnUi(Function() c.txtDecimal.Text.Replace(",", "")))
        Assert.Equal("FFFFFFFE", OnUi(Function() c.txtDec2Hex.Text))
        ' Not keeps to 32 bits, and a binary field of spaces reads as empty.
        said = Answering({}, Sub()
                                 c.txtHex.Text = "F"
                                 c.btnNotHex.PerformClick()
                                 c.txtBinary.Text = "1"
                                 c.btnNotBin.PerformClick()
                             End Sub)
        Assert.Empty(said)
        ' Not of F keeps 32 bits and gives FFFFFFF0; Not of binary 1 gives all ones except the
        ' last bit.
        Assert.Equal("FFFFFFF0", OnUi(Function() c.txtHex.Text))
        Assert.Equal("1111 1111 1111 1111 1111 1111 1111 1110", OnUi(Function() c.txtBinary.Text))
        OnUi(Sub() c.txtBinary.Text = " ")
        Assert.Equal("", OnUi(Function() c.txtBin2Dec.Text))
        ' Buttons on empty fields end without a crash, and Not reads a pasted value over the limit,
        ' which keeps its commas.
        said = Answering({"OK", "OK"}, Sub()
                                           ' Each of these buttons is clicked with all three
                                           ' fields empty; only the two listed boxes may appear,
                                           ' the first of them from among these clicks.
                                           For Each b In {c.btnNotDec, c.btnDiv2, c.btnDiv8, c.btnDiv255, c.btnDiv1024, c.btnHDiv2, c.btnHDiv1024, c.btnHminus1, c.btnRotRt}
                                               c.txtDecimal.Text = ""
                                               c.txtHex.Text = ""
                                               c.txtBinary.Text = ""
                                               b.PerformClick()
                                           Next
                                           c.txtDecimal.Text = "5,000,000,000"
                                           ' 5,000,000,000 is over 4,294,967,295, so the box is
                                           ' shown; the field then holds the bitwise Not,
                                           ' -5000000001, since Not x is -x - 1.
                                           c.btnNotDec.PerformClick()
                                       End Sub)
        Assert.Equal("Value would be less than 0!|Value of 4,294,967,295 would be exceeded.", String.Join("|", said))
        Assert.Equal("-5000000001", OnUi(Function() c.txtDecimal.Text))
    End Sub

    <Fact>
    Public Sub JedecSumcheckComparesTheTransmissionChecksum()
        Dim f = MainMenu()
        ' A JEDEC file from STX to ETX; the four hex digits appended after ETX are the
        ' transmission checksum that the sumcheck compares.
        Dim jedec As String = Chr(2) & "*QF16*" & vbCrLf & "L0000 0101010101010101*" & vbCrLf & Chr(3)
        Dim said As List(Of String) = Answering({}, Sub()
                                                    f.chkShowInfo.Checked = False
                                                    ' Show Info is off; with the matching 05E3 no box
                                                    ' appears, and txtXOR shows the calculated value.
                                                    f.GetJEDECFileSumcheck(System.Text.Encoding.ASCII.GetBytes(jedec & "05E3"))
                                                End Sub)
        Assert.Empty(said)
        Assert.Equal("05E3", OnUi(Function() f.txtXOR.Text))
        Dim fixedUp As Byte() = Nothing
        ' The checksum is corrected; the offer to save the corrected file is declined.
        said = Answering({"Yes", "No"}, Sub() fixedUp = f.GetJEDECFileSumcheck(System.Text.Encoding.ASCII.GetBytes(jedec & "1234")))
        Assert.Contains("differs from Calculated checksum 05E3", String.Join("|", said))
        ' The returned bytes end in the calculated 05E3 in place of 1234.
        Assert.EndsWith("05E3", System.Text.Encoding.ASCII.GetString(fixedUp))
    End Sub

    <Fact>
    Public Sub HarmlessMistakesGetTheirMessage()
        Dim f = MainMenu()
        Dim empty As String = NewFile("empty.hex", {})
        ' An empty file read as Intel hex fails because it has no start character.
        Dim said As List(Of String) = Translate(empty, "rbSrc83", "rbCopy16", "16", NewFile("empty.bin"))
        Assert.Contains("Start character ':' not found", String.Join("|", said))
        Dim x = Forms.frmXlateFormat
        said = Answering({"Open:" & NewFile("any.bin", {1, 2, 3})}, Sub()
                                                                       x.btnSelSrc.PerformClick()
                                                                       x.rbSrc16.Checked = True
                                                                       ' Every copy type is cleared, so Convert is refused
                                                                       ' and Save Copy stays disabled.
                                                                       For Each r In x.grpConvert.Controls.OfType(Of RadioButton)()
                                                                           r.Checked = False
                                                                       Next
                                                                       x.btnConvert.PerformClick()
                                                                   End Sub)
        Assert.Contains("Copy type must be selected", String.Join("|", said))
        Assert.False(OnUi(Function() x.btnSaveCopy.Enabled))
        ' A start address that is not hex stops the "/" export with the conversion error, as does a
        ' start past 64 KB the Intel hex export.
        Dim start As String = OnUi(Function() Forms.frmXlateFormat.txtStartAddr.Text)
        OnUi(Sub() Forms.frmXlateFormat.txtStartAddr.Text = "G")
        Try
            ' Each Translate call also tries to save; the count of exactly two below allows one
            ' conversion error per call.
            said = Translate(NewFile("any.bin", {1, 2, 3}), "rbSrc16", "rbCopy86", "16", NewFile("any.tek"))
            OnUi(Sub() Forms.frmXlateFormat.txtStartAddr.Text = "10100")
            said.AddRange(Translate(NewFile("any100.bin", Data(100)), "rbSrc16", "rbCopy83", "24", NewFile("any.hex")))
        Finally
            OnUi(Sub() Forms.frmXlateFormat.txtStartAddr.Text = start)
        End Try
        Assert.Equal(2, said.Where(Function(m) m.Contains("Error encountered Converting File")).Count())
        said = Answering({}, Sub()
                             Forms.frmConversion.Show()
                             ' 12G contains the non-hex G, so Not Hex shows its message instead of
                             ' a value.
                             Forms.frmConversion.txtHex.Text = "12G"
                             Forms.frmConversion.btnNotHex.PerformClick()
                         End Sub)
        Assert.Contains("Non-hex character(s) entered", String.Join("|", said))
    End Sub

End Class
