''' <summary>
''' The main menu's own controls, each raised as a user would raise it (OnClick, OnKeyPress, ...),
''' so that the test shows the event is joined. Message boxes are read ("caption: text") and
''' answered by Answering.
''' </summary>
Public Class MainMenuHandlerTests

    ''' <summary>
    ''' OnClick is called through Raise, so the handler runs only if it is wired to the event. No
    ''' answers are queued, and the message boxes shown come back as lines.
    ''' </summary>
    Private Shared Function Click(ByVal c As Control) As String
        Return Answering({}, Sub() Raise(c, "OnClick")).Lines()
    End Function

    ''' <summary>
    ''' The model is picked through the real dialog. Clicking btnSelectProg opens frmModel, and the
    ''' callback selects the name in the DIO list if that list holds it, otherwise in the OTHERS
    ''' list, then presses OK.
    ''' </summary>
    Private Shared Function UseModel(ByVal name As String) As frmMainMenu
        Dim f = MainMenu()
        Answering({}, Sub() Raise(f.btnSelectProg, "OnClick"),
                  Sub(d)
                      Dim m = CType(d, frmModel)
                      If m.lstModelsDIO.Items.Contains(name) Then m.lstModelsDIO.SelectedItem = name Else m.lstModelsOTHERS.SelectedItem = name
                      m.btnOK.PerformClick()
                  End Sub)
        Return f
    End Function

    Private Shared Function TempFile(ByVal data As Byte()) As String
        ' The name comes from the length, e.g. 9 bytes gives data9.bin. Two files of equal length
        ' therefore overwrite each other, and the endian test finds data5-Endian.bin through this
        ' name.
        Dim name = Path.Combine(SettingsDir, "data" & data.Length & ".bin")
        File.WriteAllBytes(name, data)
        Return name
    End Function

    ''' <summary>Marks the link down with a port clicked, as after Close Serial Port.</summary>
    Private Shared Function Unconnected() As frmMainMenu
        Dim f = MainMenu()
        OnUi(Sub()
                 ' A port is selected first, so that clicking the port list has an item to act on.
                 If f.lbxCOMMPort.SelectedIndex < 0 Then f.lbxCOMMPort.SelectedIndex = 0
                 f.chkShowInfo.Checked = False
             End Sub)
        ' Closing clears the connection flag. Clicking the port afterwards leaves the link down,
        ' which later clicks report as not connected.
        Click(f.btnCloseSerial)
        Click(f.lbxCOMMPort)
        Return f
    End Function

    ''' <summary>
    ''' Each row gives a model, the caption btnChkSum2 must take and the UniFamily flag. UniSite is
    ''' in the family and shows Show Notes; Stag3000 is not and shows RAM SmCk.
    ''' </summary>
    <Theory>
    <InlineData("UniSite", "Show Notes", True)>
    <InlineData("Stag3000", "RAM SmCk", False)>
    Public Sub SelectProgrammerAppliesTheModel(ByVal model As String, ByVal chkSum2 As String, ByVal uniFamily As Boolean)
        Dim f = UseModel(model)
        Assert.Equal(model, PL2260B_Plus.Module2260.strModel)
        Assert.Equal(model, OnUi(Function() f.txtProgrammer.Text))
        Assert.Equal(chkSum2, OnUi(Function() f.btnChkSum2.Text))
        Assert.Equal(uniFamily, PL2260B_Plus.Module2260.bUniFamily)
    End Sub

    <Fact>
    Public Sub WindowButtonsOpenTheirForms()
        Dim f = UseModel("UniSite")
        OnUi(Sub() f.txtBlockSize.Text = "800")
        Dim opened = {Tuple.Create(Of Control, Func(Of Form))(f.btnHandshake, Function() Forms.frmHandshake),
                      Tuple.Create(Of Control, Func(Of Form))(f.btnEditLPT, Function() Forms.frmLPT_Edit),
                      Tuple.Create(Of Control, Func(Of Form))(f.btnXlateFile, Function() Forms.frmXlateFormat),
                      Tuple.Create(Of Control, Func(Of Form))(f.btnUniFamICs, Function() Forms.frmUniFamICDetail)}
        For Each o In opened
            Dim said = Click(o.Item1)
            ' frmUniFamICDetail reports a grid scaling error of its own under Mono.
            If o.Item1 IsNot f.btnUniFamICs Then Assert.Equal(o.Item1.Name & ":", o.Item1.Name & ":" & said)
            ' The Func is called on the UI thread after the click, so it reads the form that the
            ' Forms accessor holds at that moment.
            Assert.True(OnUi(Function() o.Item2.Invoke().Visible), o.Item1.Name)
            If o.Item1 Is f.btnUniFamICs Then Assert.Equal("Model: UniSite", OnUi(Function() Forms.frmUniFamICDetail.lblModel.Text))
            ' Each form is closed so that it is not open in the next step or test.
            OnUi(Sub() o.Item2.Invoke().Close())
        Next
    End Sub

    <Fact>
    Public Sub ChkFileFormatChecksTheDataFile()
        ' Three cases are run in turn. A missing file reports File not found. A 1024-byte ramp of
        ' 0..255 twice is taken without that message. A 9-byte file is reported as likely Absolute
        ' Binary, format 16.
        Dim f = UseModel("UniPak2")
        OnUi(Sub()
                 f.chkSameFile.Checked = True
                 f.txtDataFile.Text = Path.Combine(SettingsDir, "none.bin")
             End Sub)
        Assert.StartsWith("File Not Acquired: File not found", Click(f.btnIOP))
        OnUi(Sub() f.txtDataFile.Text = TempFile(Enumerable.Range(0, 1024).Select(Function(i) CByte(i Mod 256)).ToArray()))
        Assert.DoesNotContain("File Not Acquired", Click(f.btnIOP))
        OnUi(Sub() f.txtDataFile.Text = TempFile({1, 2, 3, 4, 5, 6, 7, 8, 9}))
        Assert.Contains("Likely Absolute Binary [16]", Click(f.btnIOP))
    End Sub

    <Theory>
    <InlineData("btnViewRAM")>
    <InlineData("btnUpload")>
    <InlineData("btnDnLd")>
    <InlineData("btnRestart")>
    <InlineData("btnTerminal")>
    <InlineData("btnCRC32Output")>
    <InlineData("btnSplitShuffle")>
    Public Sub ProgrammerCommandsWithoutConnectionSaySo(ByVal button As String)
        Dim f = Unconnected()
        ' Find searches nested containers. Index 0 requires the name to exist, else the test fails
        ' with an index error.
        Dim b = OnUi(Function() f.Controls.Find(button, True)(0))
        Assert.EndsWith(": You must click on 'Establish/Test Connection' first.", Click(b))
    End Sub

    <Fact>
    Public Sub SelfTestAndRebootAreForUniFamilyWithALink()
        ' The family check comes before the link check. Stag3000 is refused as not UniFamily,
        ' while UniSite with the link down is refused for the missing connection.
        Dim f = UseModel("Stag3000")
        Assert.Equal("UniFamily Only: For UniFamily programmer only! Will Abort.", Click(f.btnSelfTest))
        Assert.Equal("UniFamily Only: For UniFamily programmer only! Will Abort.", Click(f.btnUsiteReboot))
        UseModel("UniSite")
        Unconnected()
        Assert.Equal("No Connection Established: Must establish connection first! Will Abort.", Click(f.btnSelfTest))
    End Sub

    <Fact>
    Public Sub CloseSerialPortMarksTheLinkDown()
        ' An open link is faked by setting the port name, the connection flag and btnChkSum. The
        ' close must clear all three and leave SerialPort1 closed.
        Dim f = MainMenu()
        OnUi(Sub()
                 PL2260B_Plus.Module2260.comport = "/DEV/TTYS0"
                 PL2260B_Plus.Module2260.bConnectionEstablished = True
                 f.btnChkSum.Enabled = True
             End Sub)
        Click(f.btnCloseSerial)
        Assert.False(PL2260B_Plus.Module2260.bConnectionEstablished)
        Assert.Equal("", PL2260B_Plus.Module2260.comport)
        ' Or, not OrElse, evaluates both values, and either being True fails the assert.
        Assert.False(OnUi(Function() f.btnChkSum.Enabled Or f.SerialPort1.IsOpen))
    End Sub

    <Fact>
    Public Sub SwapEndianSwapsTheBytePairsOfTheDataFile()
        ' For five bytes, the pairs 1,2 and 3,4 swap and the odd last byte 5 stays put. The output
        ' is written next to the input, with -Endian before the extension.
        Dim f = MainMenu()
        OnUi(Sub()
                 f.chkSameFile.Checked = True
                 f.chkShowInfo.Checked = False
                 f.txtDataFile.Text = TempFile({1, 2, 3, 4, 5})
             End Sub)
        ' An empty result means that no message box was shown.
        Assert.Equal("", Click(f.btnEndian))
        Assert.Equal(New Byte() {2, 1, 4, 3, 5}, File.ReadAllBytes(Path.Combine(SettingsDir, "data5-Endian.bin")))
        OnUi(Sub() f.txtDataFile.Text = Path.Combine(SettingsDir, "none.bin"))
        Assert.StartsWith("File Not Acquired:", Click(f.btnEndian))
    End Sub

    <Theory>
    <InlineData("123456789", "0xCBF43926")>
    <InlineData("", "0xD202EF8D")>
    Public Sub Crc32InputShowsTheCrcOfTheInputFile(ByVal text As String, ByVal crc As String)
        Dim f = UseModel("UniPak2")
        Dim data = System.Text.Encoding.ASCII.GetBytes(text & If(text = "", ChrW(0), ""))
        OnUi(Sub()
                 f.chkSameFile.Checked = True : f.chkShowInfo.Checked = False
                 ' chkSameFile is set so that no file dialog comes up, and format 16 with word
                 ' size 8 reads the file as plain bytes.
                 f.txtIOFormat.Text = "16, Absolute Binary" : f.txtWordSize.Text = "8"
                 f.txtDataFile.Text = TempFile(data)
             End Sub)
        Assert.Equal("", Click(f.btnCRC32Input))
        Assert.Equal(crc, OnUi(Function() f.txtCRC32.Text))
        Assert.Equal(CStr(data.Length), OnUi(Function() f.txtFileBytes.Text))
    End Sub

    <Fact>
    Public Sub LoadCancelledInTheDialogKeepsTheFileForTheNextLoad()
        Dim f = UseModel("UniPak2")
        Dim name = TempFile({1, 2, 3, 4, 5})
        OnUi(Sub()
                 ' With chkSameFile cleared, the click opens a file dialog. Cancel must leave
                 ' txtDataFile as it was, and then the answer Open plus the name loads the 5-byte
                 ' file.
                 f.chkSameFile.Checked = False : f.chkShowInfo.Checked = False
                 f.txtIOFormat.Text = "16, Absolute Binary" : f.txtWordSize.Text = "8"
                 f.txtDataFile.Text = name
             End Sub)
        Answering({"Cancel"}, Sub() Raise(f.btnCRC32Input, "OnClick"))
        Assert.Equal(name, OnUi(Function() f.txtDataFile.Text))
        Answering({"Open:" & name}, Sub() Raise(f.btnCRC32Input, "OnClick"))
        Assert.Equal("5", OnUi(Function() f.txtFileBytes.Text))
    End Sub

    <Fact>
    Public Sub NotepadAndCalcReportTheProgramNotFound()
        Dim f = MainMenu()
        ' Each message shows a path under \System32 with no drive or Windows folder in front, and
        ' that the program was not found there.
        Assert.Equal("Application Not Found: \System32\Notepad.exe" & vbCrLf & "Not found.", Click(f.btnNotepad))
        Assert.Equal("Application Not Found: \System32\calc.exe" & vbCrLf & "Not found.", Click(f.btnOpenCalc))
    End Sub

    <Fact>
    Public Sub AboutCrc32SaysWhatTheSearchLooksUp()
        Dim f = MainMenu()
        Dim about = Click(f.btnAboutCRC32)
        Assert.StartsWith("About CRC32 Search: ", about)
        ' The text must name the lookup file and the settings folder that holds it.
        Assert.Contains("crc32Mame-1st-Half.txt", about)
        Assert.Contains(SettingsDir, about)
    End Sub

    <Fact>
    Public Sub AFileDroppedTakesTheDataFilesPlace()
        Dim f = MainMenu()
        ' OnDragEnter is raised on the form and on the text box, each with a file drop. Entering
        ' alone already puts the first file into txtDataFile and chooses Copy, and the file need
        ' not exist.
        For Each target As Control In {f, f.txtDataFile}
            Dim name = Path.Combine(SettingsDir, target.Name & ".bin")
            Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, {name}), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
            OnUi(Sub() Raise(target, "OnDragEnter", drop))
            Assert.Equal(name, OnUi(Function() f.txtDataFile.Text))
            Assert.Equal(DragDropEffects.Copy, drop.Effect)
        Next
        ' Plain text is not a file list, so it gets None and the box keeps the last file name.
        Dim textDrop As New DragEventArgs(New DataObject(DataFormats.Text, "x"), 0, 0, 0, DragDropEffects.All, DragDropEffects.Copy)
        OnUi(Sub() Raise(f.txtDataFile, "OnDragEnter", textDrop))
        Assert.Equal(DragDropEffects.None, textDrop.Effect)
        Assert.NotEqual("x", OnUi(Function() f.txtDataFile.Text))
    End Sub

    <Fact>
    Public Sub ByteCountsOpenInTheConverter()
        Dim f = MainMenu()
        For Each box In {f.txtBytesFromRam, f.txtBytesToRam, f.txtFileBytes}
            OnUi(Sub()
                     ' The comma-grouped "2,048" is accepted. The double-click opens
                     ' frmConversion, which shows 800, the hex of 2048.
                     box.Text = "2,048"
                     Raise(box, "OnDoubleClick")
                 End Sub)
            Assert.Equal("800", OnUi(Function() Forms.frmConversion.txtDec2Hex.Text))
            Assert.True(OnUi(Function() Forms.frmConversion.Visible))
            OnUi(Sub() Forms.frmConversion.Close())
        Next
    End Sub

    <Theory>
    <InlineData("txtFillHex", "a"c, False)>
    <InlineData("txtFillHex", "G"c, True)>
    <InlineData("txtCompany", "7"c, False)>
    <InlineData("txtPartNumber", "x"c, True)>
    <InlineData("txtFam_Pin", "/"c, False)>
    <InlineData("txtFillHex", "/"c, True)>
    Public Sub HexFieldsTakeOnlyHexKeys(ByVal box As String, ByVal key As Char, ByVal dropped As Boolean)
        Dim f = MainMenu()
        Dim e As New KeyPressEventArgs(key)
        OnUi(Sub() Raise(f.Controls.Find(box, True)(0), "OnKeyPress", e))
        Assert.Equal(dropped, e.Handled)
    End Sub

    <Fact>
    Public Sub EnterSearchesTheCrcAndTheDeviceId()
        Dim f = MainMenu()
        OnUi(Sub()
                 f.chkTitle.Checked = False
                 ' "0x12" has 4 characters where exactly 10 are needed. Enter runs that check, and
                 ' Handled is set.
                 f.txtCRC32.Text = "0x12"
             End Sub)
        Dim enter As New KeyPressEventArgs(ChrW(13))
        Assert.Equal("CRC32 Input Error: Incorrect number of characters entered. Should be exactly 10.",
                     Answering({}, Sub() Raise(f.txtCRC32, "OnKeyPress", enter)).Lines())
        Assert.True(enter.Handled)
        OnUi(Sub()
                 f.txtDevID.Text = "7E02"
                 ' In the device ID box, Enter is taken on KeyDown rather than KeyPress. The
                 ' search lists the quoted ID together with a matching part.
                 Raise(f.txtDevID, "OnKeyDown", New KeyEventArgs(Keys.Enter))
             End Sub)
        Dim found = OnUi(Function() String.Join("|", Forms.frmDevice_ID_Search.lstChipID.Items.Cast(Of Object)))
        Assert.Contains("'7E02'", found)
        Assert.Contains("TM2764", found)
        OnUi(Sub() Forms.frmDevice_ID_Search.Close())
    End Sub

    <Theory>
    <InlineData("21", "Error Definition: Error: 21" & vbCrLf & "Program failed")>
    <InlineData("99", "Error Definition: Error unknown: Error: 99")>
    Public Sub DoubleClickOnTheErrorCodeShowsItsText(ByVal code As String, ByVal text As String)
        Dim f = UseModel("Model 60")
        OnUi(Sub() f.txtError.Text = code)
        Assert.StartsWith(text, Answering({}, Sub() Raise(f.txtError, "OnDoubleClick")).Lines())
    End Sub

    <Fact>
    Public Sub RamSumShowsInTheStatusBoxAndNotesShowTheFootnotes()
        Dim f = UseModel("Stag3000")
        ' For Stag3000, the sum typed in txtRAMCS is copied to txtRAMCS2. For UniSite it is not,
        ' and btnChkSum2 opens frmDeviceNotes instead of a box.
        OnUi(Sub() f.txtRAMCS.Text = "0000 1FE0")
        Assert.Equal("0000 1FE0", OnUi(Function() f.txtRAMCS2.Text))
        UseModel("UniSite")
        OnUi(Sub()
                 f.txtRAMCS2.Text = "1"
                 f.txtRAMCS.Text = "ABCD"
             End Sub)
        Assert.Equal("1", OnUi(Function() f.txtRAMCS2.Text))
        Assert.Equal("", Click(f.btnChkSum2))
        Assert.Contains("Device ID is read before programming.", OnUi(Function() Forms.frmDeviceNotes.txtNotes.Text))
        OnUi(Sub() Forms.frmDeviceNotes.Close())
    End Sub

    <Fact>
    Public Sub MuteSetsTheMessageBoxStyles()
        Dim f = MainMenu()
        OnUi(Sub() f.chkMute.Checked = True)
        ' Mute turns Critical into Exclamation and adds Question to Information; clearing it
        ' restores both.
        Assert.Equal(MsgBoxStyle.Exclamation, PL2260B_Plus.Module2260.CriticalOKOnly)
        Assert.Equal(MsgBoxStyle.Information Or MsgBoxStyle.Question, PL2260B_Plus.Module2260.InfoOKOnly)
        OnUi(Sub() f.chkMute.Checked = False)
        Assert.Equal(MsgBoxStyle.Critical, PL2260B_Plus.Module2260.CriticalOKOnly)
        Assert.Equal(MsgBoxStyle.Information, PL2260B_Plus.Module2260.InfoOKOnly)
    End Sub

End Class

''' <summary>The programmer commands of the list, against the stand-in (UniPak2, TM2716).</summary>
Public Class MainMenuProgrammerHandlerTests
    Implements IClassFixture(Of UniPak2Link)

    ''' <summary>
    ''' MainMenu() is called once for each test, because xUnit builds a new instance of the class
    ''' per test.
    ''' </summary>
    Private ReadOnly f As frmMainMenu = MainMenu()

    ''' <summary>
    ''' Taking the fixture makes xUnit set up the UniPak2 link once for the class; nothing from it
    ''' is kept here.
    ''' </summary>
    Public Sub New(ByVal link As UniPak2Link)
    End Sub

    Private Function Click(ByVal b As Button) As String
        ' PerformClick, unlike Raise, clicks only a button that can be selected, so the button
        ' must be visible and enabled.
        Return Answering({}, Sub() b.PerformClick()).Lines()
    End Function

    <Fact>
    Public Sub DownloadRamSumOutputCrcAndRestart()
        ' The bytes are (i*7) mod 251, so they run 0..250 and do not repeat on a 256 cycle, e.g.
        ' i=36 gives 1.
        Dim data = Enumerable.Range(0, 2048).Select(Function(i) CByte((i * 7) Mod 251)).ToArray()
        Dim name = Path.Combine(SettingsDir, "dnld.bin")
        File.WriteAllBytes(name, data)
        OnUi(Sub()
                 ' The More group is opened first, since PerformClick ignores hidden buttons.
                 If Not f.grpMore.Visible Then f.btnShowMore.PerformClick()
                 f.chkSameFile.Checked = True
                 f.txtDataFile.Text = name
             End Sub)
        Click(f.btnSendFamPin)
        Assert.Equal("", Click(f.btnDnLd))
        Assert.Equal("", Click(f.btnChkSum2))
        ' The expected value is the plain byte sum in hex. The shown text loses its spaces and
        ' leading zeros, so "0000 1FE0" compares as 1FE0.
        Assert.Equal(Hex(data.Sum(Function(b) CLng(b))), OnUi(Function() f.txtRAMCS2.Text).Replace(" ", "").TrimStart("0"c))
        Assert.Equal("", Click(f.btnCRC32Output))
        ' Crc32B gives the expected CRC, padded to eight hex digits after 0x so that leading zeros
        ' match.
        Assert.Equal("0x" & Hex(Crc32B.ComputeChecksum(data)).PadLeft(8, "0"c), OnUi(Function() f.txtCRC32.Text))
        Assert.Equal("", Click(f.btnRestart))
        ' The last command status must read Pass after the restart.
        Assert.Equal("Pass", PL2260B_Plus.Module2260.strCmdStatus)
    End Sub

End Class
