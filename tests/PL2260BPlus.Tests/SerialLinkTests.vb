''' <summary>The programmer jobs of the main menu, over the serial link to the stand-in.</summary>
Public MustInherit Class SerialLinkTests

    ''' <summary>
    ''' One link is created per test class and shared by every test in it, because xUnit injects it
    ''' from the class fixture of the derived class.
    ''' </summary>
    Protected ReadOnly Link As ProgrammerLink
    Protected ReadOnly f As frmMainMenu = MainMenu()

    Protected Sub New(ByVal link As ProgrammerLink)
        Me.Link = link
    End Sub

    ''' <summary>
    ''' The click runs through Answering with the given answers. Tests search the returned list for
    ''' prompt and error text.
    ''' </summary>
    Protected Function Click(ByVal b As Button, ParamArray answers As String()) As List(Of String)
        Return Answering(answers, Sub() b.PerformClick())
    End Function

    Protected Function Text(ByVal c As Control) As String
        Return OnUi(Function() c.Text)
    End Function

    ''' <summary>
    ''' Spaces and leading zeros are stripped so the result matches Hex output. For example, if the
    ''' box shows "00 07 F8 00", this returns "7F800". An all-zero sum trims to "".
    ''' </summary>
    Protected Function RamSum() As String
        Click(f.btnChkSum)
        Return Text(f.txtRAMCS).Replace(" ", "").TrimStart("0"c)
    End Function

    ''' <summary>
    ''' Bytes are summed as Long, so 8192 bytes of FF (2,088,960) cannot overflow. Hex gives upper
    ''' case without leading zeros, the same form RamSum returns.
    ''' </summary>
    Protected Shared Function FileSum(ByVal data As Byte()) As String
        Return Hex(data.Sum(Function(b) CLng(b)))
    End Function

    Protected Function SendDevice() As List(Of String)
        Return Click(f.btnSendFamPin)
    End Function

    <Fact>
    Public Sub ConnectShowsVersionAndRamSize()
        Assert.Contains(Link.ConnectMessages, Function(m) m.Contains("connection successful"))
        Assert.Matches("^V?[0-9.]+", Link.Version)
        ' The RAM size text is checked only when the unified family flag is off.
        If Not PL2260B_Plus.Module2260.bUniFamily Then Assert.Contains("kB", Link.RamSize)
    End Sub

    <Fact>
    Public Sub AutoPollEndsInAConnection()
        ' With auto-poll on, a successful test connection must clear the checkbox. The second
        ' click repeats the test with auto-poll off.
        OnUi(Sub() f.chkAutoPoll.Checked = True)
        Click(f.btnTestCOMMPort)
        Assert.True(PL2260B_Plus.Module2260.bConnectionEstablished)
        Assert.False(OnUi(Function() f.chkAutoPoll.Checked))
        Click(f.btnTestCOMMPort)
    End Sub

    <Fact>
    Public Sub FillRamSetsTheSumAndRefusesANonHexValue()
        SendDevice()
        OnUi(Sub() f.txtFillHex.Text = "FF")
        Click(f.btnClrRAM)
        ' 2048 bytes (&H800) filled with FF sum to &H7F800, so the expected text is "7F800".
        Assert.Equal(Hex(&H800 * &HFF), RamSum())
        ' An empty RAM start counts as 0 in the block size step.
        Dim start As String = Text(f.txtStartRAMAddr)
        OnUi(Sub() f.txtStartRAMAddr.Text = "")
        Try
            Assert.Equal(Hex(&H800 * &HFF), RamSum())
        Finally
            ' The start address is restored in Finally, so a failed assert does not leave the
            ' field empty for later tests.
            OnUi(Sub() f.txtStartRAMAddr.Text = start)
        End Try
        Click(f.btnFillRAM)
        ' After Fill RAM the sum is zero, which RamSum trims to "".
        Assert.Equal("", RamSum())
        OnUi(Sub() f.txtFillHex.Text = "G1")
        ' "G1" has a non-hex digit, so the clear is refused with this message and the click
        ' returns it.
        Assert.Contains("Hex Fill is not valid hex number. Please correct.", Click(f.btnClrRAM))
    End Sub

    <Fact>
    Public Sub IllegalBitTestDeviceIdAndErrorCodes()
        SendDevice()
        Click(f.btnIllegalBitTest)
        Assert.Equal("OK", Text(f.txtIllegalBitTest))
        ' The two answers go to the prompts the device ID step raises, in order.
        Click(f.btnDevID, "No", "OK")
        Assert.StartsWith("7E01", Text(f.txtDevID))
        Assert.Contains("NO Errors reported by Programmer.", Click(f.btnErrorCodes))
    End Sub

    <Fact>
    Public Sub SendCommandAndTheMonitorShowBothDirections()
        Click(f.btnSendCmd)
        Dim cmd = OnUi(Function() Forms.frmSendCmd)
        OnUi(Sub() cmd.txt1stLn.Text = "G")
        ' Pressing Enter in the first-line box sends the command.
        Answering({}, Sub() Press(cmd.txt1stLn, ChrW(13)))
        ' Only the first word of the version is compared, and a leading V is dropped on both
        ' sides, so "V1.2 ..." matches a reply of "1.2...".
        Assert.StartsWith(Link.Version.Split(" "c)(0).TrimStart("V"c), Text(cmd.txtResponse).TrimStart("V"c))
        Click(f.btnViewCOMM)
        ' The monitor shows the sent carriage return as "{cr}".
        Assert.StartsWith("G{cr}", OnUi(Function() Forms.frmSerMon.rtbSend.Text))
        Assert.StartsWith(Text(cmd.txtResponse), OnUi(Function() Forms.frmSerMon.rtbReceive.Text))
        OnUi(Sub() cmd.txt1stLn.Text = "QQ")
        Assert.Contains(Answering({}, Sub() Press(cmd.txt1stLn, ChrW(13))), Function(m) m.StartsWith("Programmer did not understand last message: QQ"))
        Assert.StartsWith("?", Text(cmd.txtResponse))
        ' A CHR( line that names no character code is sent as it stands.
        OnUi(Sub() cmd.txt1stLn.Text = "CHR(X)")
        Assert.Contains(Answering({}, Sub() Press(cmd.txt1stLn, ChrW(13))), Function(m) m.StartsWith("Programmer did not understand last message: CHR(X)"))
        OnUi(Sub() cmd.Close())
    End Sub

    <Fact>
    Public Sub CreateFileReadsTheRam()
        SendDevice()
        Dim data = Pattern(2048, 5)
        LoadFile(data)
        ' With No File checked, Create File only reads RAM into OutputData, so no save prompt
        ' needs an answer. It is unchecked again before the saving click.
        OnUi(Sub() f.chkNoFile.Checked = True)
        Click(f.btnCreateFile)
        OnUi(Sub() f.chkNoFile.Checked = False)
        Assert.Equal(data, PL2260B_Plus.Module2260.OutputData)
        ' A GUID name keeps runs from reusing or overwriting a file.
        Dim name = Path.Combine(SettingsDir, "created" & Guid.NewGuid().ToString("N") & ".bin")
        Click(f.btnCreateFile, "OK:U1", "Save:" & name)
        Assert.Equal(data, File.ReadAllBytes(name))
    End Sub

    <Fact>
    Public Sub LoadFileProgramVerifyBlankCheckAndSums()
        SendDevice()
        Dim data = Pattern(2048, 7)
        LoadFile(data)
        Assert.Equal(FileSum(data), RamSum())
        Click(f.btnBlankCheck)
        Assert.Equal("OK", Text(f.txtBlankCheck))
        ' Blank Check passes before programming and fails after it. Verifying against a different
        ' pattern fails. Load Device then reads the programmed data back, so the RAM sum returns
        ' to the first pattern's sum.
        Click(f.btnProgDev, "Yes", "OK")
        Click(f.btnVerDev)
        Assert.Equal("OK", Text(f.txtVerifyDev))
        Click(f.btnBlankCheck)
        Assert.Equal("FAIL", Text(f.txtBlankCheck))
        Dim other = Pattern(2048, 3)
        LoadFile(other)
        Click(f.btnVerDev)
        Assert.Equal("FAIL", Text(f.txtVerifyDev))
        Click(f.btnLoadDevice, "Yes", "OK")
        Assert.Equal(FileSum(data), RamSum())
    End Sub

End Class

Public Class UniSiteTests
    Inherits SerialLinkTests
    Implements IClassFixture(Of UniSiteLink)
    Public Sub New(ByVal link As UniSiteLink)
        MyBase.New(link)
    End Sub

    <Fact>
    Public Sub SystemConfigurationWindowShowsTheProgrammersSettings()
        Click(f.btnUSiteSystCfg)
        Dim conf = OnUi(Function() Forms.frmSysConf)
        Assert.True(OnUi(Function() conf.Visible))
        Assert.NotEqual("", Text(conf.txtSysDiskVer))
        Assert.True(OnUi(Function() conf.chkContinuity.Checked))
        OnUi(Sub() conf.Close())
    End Sub

    <Fact>
    Public Sub TerminalHandsTheLinkOverAndConnectTakesItBack()
        SendDevice()
        LoadFile(Pattern(2048, 3))
        Dim sum = RamSum()
        ' Terminal mode must produce exactly one message.
        Assert.StartsWith("Switched to Terminal Mode!", Click(f.btnTerminal).Single())
        ' A terminal on the same port: each key echoed, G and 2F] answered, ESC leaves.
        Using t As New IO.Ports.SerialPort(ProgrammerLink.Port) With {.ReadTimeout = 2500, .NewLine = vbCrLf}
            t.Open()
            t.Write("G" & vbCr & "2F]" & vbCr & ChrW(27))
            ' Five lines are expected: the echoed G, then the version without dots followed by
            ' ">", then the echoed 2F], then the RAM sum followed by ">", and finally ">" after
            ' ESC. Leading zeros are trimmed so the sum compares with RamSum's form.
            Assert.Equal({"G", Link.Version.Split(" "c)(0).Replace(".", "") & ">", "2F]", sum & ">", ">"},
                         Enumerable.Range(0, 5).Select(Function(i) t.ReadLine().TrimStart("0"c)).ToArray())
        End Using
        ' Connect is called with the port name in upper case to take the link back from the
        ' terminal.
        Assert.Contains(ProgrammerLink.Connect(ProgrammerLink.Port.ToUpper()), Function(m) m.Contains("connection successful"))
    End Sub
End Class

Public Class UniPak2Tests
    Inherits SerialLinkTests
    Implements IClassFixture(Of UniPak2Link)
    Public Sub New(ByVal link As UniPak2Link)
        MyBase.New(link)
    End Sub

    <Fact>
    Public Sub CreateFileTheProgrammerRefusesShowsItsErrorAndWritesNoFile()
        SendDevice()
        Dim name = Path.Combine(SettingsDir, "created" & Guid.NewGuid().ToString("N") & ".dat")
        ' The stand-in has no format 11: it answers "O" with "F", and "X" with 40.
        OnUi(Sub() f.txtIOFormat.Text = "11, Dec Binary")
        Try
            Assert.StartsWith("Error: 40", Click(f.btnCreateFile, "OK:U1", "Save:" & name).Last())
        Finally
            ' Format 16 is restored in Finally, so a failure cannot leave format 11 for later
            ' tests.
            OnUi(Sub() f.txtIOFormat.Text = "16, Absolute Binary")
        End Try
        Assert.False(File.Exists(name))
    End Sub

    <Fact>
    Public Sub AsciiHexSpaceLoadsWithTheFilesSumAndComesBackInIt()
        Dim data = Pattern(8192, 5)
        ' STX, "$A0000,", 32 bytes a line, ETX and no "$S" sum.
        Dim hexSpace = Chr(2) & "$A0000," & vbCrLf & String.Concat(data.Select(Function(b, i) b.ToString("X2") & If(i Mod 32 = 31, vbCrLf, " "))) & Chr(3)
        Dim name = Path.Combine(SettingsDir, "created" & Guid.NewGuid().ToString("N") & ".hex")
        OnUi(Sub()
                 ' TM2764 uses block size 2000 hex, which is 8192 bytes, matching the data. The
                 ' Finally block puts back TM2716 with 800 hex, which is 2048 bytes.
                 f.txtPartNumber.Text = "TM2764" : f.txtFam_Pin.Text = "1910/0028" : f.txtBlockSize.Text = "2000"
                 f.txtIOFormat.Text = "50, ASCII Hex Space"
             End Sub)
        Try
            SendDevice()
            Assert.Empty(LoadFile(System.Text.Encoding.ASCII.GetBytes(hexSpace)))
            ' The file checksum box is compared only on the last four hex digits of the sum.
            Assert.EndsWith(Strings.Right(FileSum(data), 4), Text(f.txtFileCS))
            Assert.Equal(FileSum(data), RamSum())
            ' Saving may raise at most the two answered prompts. Any further message fails the
            ' test.
            Assert.Empty(Click(f.btnCreateFile, "OK:U1", "Save:" & name).Skip(2))
            ' The saved ASCII file is converted back to binary and must equal the original bytes.
            Assert.Equal(data, OnUi(Function() PL2260B_Plus.ModConvFmts.Convert50_TO_16(File.ReadAllBytes(name))))
        Finally
            OnUi(Sub()
                     f.txtPartNumber.Text = "TM2716" : f.txtFam_Pin.Text = "1910/0024" : f.txtBlockSize.Text = "800"
                     f.txtIOFormat.Text = "16, Absolute Binary"
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub LoadFileCancelledOnABareNameAsksAgain()
        SendDevice()
        OnUi(Sub()
                 f.chkSameFile.Checked = False
                 f.txtDataFile.Text = "abc.jed"
             End Sub)
        ' Cancelling on a bare name gives one message, and the next click asks again instead of
        ' remembering the cancel.
        Assert.Single(Click(f.btnLoadFile, "Cancel"))
        Assert.Single(Click(f.btnLoadFile, "Cancel"))
    End Sub
End Class
