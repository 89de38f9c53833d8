''' <summary>
''' The programmer stand-in as one of the other models (Stag3000, Minato, Digelec, XPRO1), the main
''' menu connected to it as the user does it, and the part set as the model's device list sets it.
''' </summary>
Public Class OtherModelLink
    Inherits ProgrammerLink

    Public Sub New(ByVal model As String)
        MyBase.New(model)
    End Sub

    ''' <summary>Sets the part as frmDevSelect sets it for the model (TM2716, 2K x 8).</summary>
    Public Sub SelectTM2716()
        Dim f = MainMenu()
        OnUi(Sub()
                 f.txtCompany.Text = "Testmaker" : f.txtPartNumber.Text = "TM2716" : f.txtFam_Pin.Text = "1910/0024"
                 Select Case PL2260B_Plus.Module2260.strModel
                     Case "Minato1866", "Minato1890A"
                         f.txtWordSize.Text = "8" : f.txtBlockSize.Text = "800"
                     Case "LogDev-XPRO1_UM1"
                         f.txtFam_Pin.Text = "A1" : f.txtAdapter.Text = "TM27XX.ALG" : f.txtWordSize.Text = "8 /" : f.txtBlockSize.Text = "800"
                 End Select
             End Sub)
    End Sub

End Class

Public Class OtherModelTests
    Private ReadOnly f As frmMainMenu = MainMenu()

    Private Function Click(ByVal b As Button, ParamArray answers As String()) As List(Of String)
        Return Answering(answers, Sub() b.PerformClick())
    End Function

    ' The RAM sum as the model shows it, low 16 bits (Minato: "sum, xor").
    Private Function RamSum16() As String
        Dim shown = OnUi(Function() f.txtRAMCS.Text).Split(","c)(0).Replace(" ", "")
        Return Strings.Right(shown.PadLeft(4, "0"c), 4)
    End Function

    ' Loads a 2048-byte pattern file in the IO format given (Intel hex as the program writes it); no
    ' box may ask about the format. The data end as a status tail does (">" CR LF), which not every
    ' model sends after them.
    Private Function LoadPattern(ByVal format As String) As Byte()
        Dim data = Pattern(2048, 7)
        data(2045) = &H3E : data(2046) = 13 : data(2047) = 10
        OnUi(Sub() f.txtIOFormat.Text = format)
        Assert.Empty(LoadFile(If(format.Contains("Intel"), OnUi(Function() PL2260B_Plus.ModConvFmts.Convert16_TO_83(data)), data)))
        Return data
    End Function

    <Theory>
    <InlineData("Stag3000", "Z, Absolute Binary")>
    <InlineData("Minato1866", "16, Absolute Binary")>
    <InlineData("Minato1890A", "0C, Absolute Binary")>
    <InlineData("Digelec804-5", "16, Absolute Binary")>
    <InlineData("LogDev-XPRO1_UM1", "16, Absolute Binary")>
    Public Sub ConnectSendPartLoadFileAndSum(ByVal model As String, ByVal format As String)
        Using link As New OtherModelLink(model)
            Assert.Contains(link.ConnectMessages, Function(m) m.Contains("connection successful"))
            ' XPRO1 reports neither (ConfigForModel shows "Unknown"; the connection skips the queries).
            If Not model.Contains("XPRO1") Then Assert.Matches("^[0-9]+", link.RamSize) : Assert.NotEqual("", link.Version)
            link.SelectTM2716()
            Click(f.btnSendFamPin)
            Assert.NotEqual("", OnUi(Function() f.txtBlockSize.Text))
            Dim sum = Hex(LoadPattern(format).Sum(Function(b) CLng(b)) And &HFFFF).PadLeft(4, "0"c)
            Assert.EndsWith(sum, OnUi(Function() f.txtFileCS.Text))
            Assert.Equal(sum, RamSum16())
            ' The Digelec takes its block size in four digits.
            If model = "Digelec804-5" Then Assert.Contains("0800;", OnUi(Function() Forms.frmSerMon.rtbSend.Text))
        End Using
    End Sub

    <Theory>
    <InlineData("Stag3000", "Z, Absolute Binary", "Z, Absolute Binary")>
    <InlineData("Stag3000", "Z, Absolute Binary", "4, Intel Hex")>
    <InlineData("Stag3000", "X, Absolute Binary via Tek Hex", "X, Absolute Binary via Tek Hex")>
    <InlineData("Minato1890A", "0C, Absolute Binary", "0C, Absolute Binary")>
    <InlineData("LogDev-XPRO1_UM1", "16, Absolute Binary", "16, Absolute Binary")>
    <InlineData("LogDev-XPRO1_UM1", "88, Intel 32-bit Hex", "88, Intel 32-bit Hex")>
    Public Sub CreateFileWritesTheRamInTheFormatSet(ByVal model As String, ByVal loadFormat As String, ByVal format As String)
        Using link As New OtherModelLink(model)
            link.SelectTM2716()
            Click(f.btnSendFamPin)
            Dim data = LoadPattern(loadFormat)
            OnUi(Sub() f.txtIOFormat.Text = format)
            Dim name = Path.Combine(SettingsDir, "created" & Guid.NewGuid().ToString("N") & ".dat")
            Assert.Empty(Click(f.btnCreateFile, "OK:U1", "Save:" & name).Skip(2))
            Dim written = File.ReadAllBytes(name)
            If format.Contains("Intel") Then
                Assert.EndsWith(":00000001FF" & vbCrLf, File.ReadAllText(name))
                written = PL2260B_Plus.ModConvFmts.Convert83_TO_16(written)
            End If
            Assert.Equal(data, written)
        End Using
    End Sub

    <Theory>
    <InlineData("Minato1866", "16, Absolute Binary")>
    <InlineData("Minato1890A", "0C, Absolute Binary")>
    Public Sub MinatoCreateFileFromARamStartOtherThanZeroReadsTheWholeBlock(ByVal model As String, ByVal format As String)
        Using link As New OtherModelLink(model)
            OnUi(Sub()
                     f.txtCompany.Text = "Testmaker" : f.txtPartNumber.Text = "TM2764" : f.txtFam_Pin.Text = "1910/0028"
                     f.txtWordSize.Text = "8" : f.txtBlockSize.Text = "2000" : f.txtStartRAMAddr.Text = "1000"
                 End Sub)
            Click(f.btnSendFamPin)
            Dim data = Pattern(8192, 7)
            OnUi(Sub() f.txtIOFormat.Text = format)
            Assert.Empty(LoadFile(data))
            Dim name = Path.Combine(SettingsDir, "created" & Guid.NewGuid().ToString("N") & ".dat")
            Try
                Click(f.btnCreateFile, "OK:U1", "Save:" & name)
            Finally
                OnUi(Sub() f.txtStartRAMAddr.Text = "0")
            End Try
            Assert.Equal(data, File.ReadAllBytes(name))
        End Using
    End Sub

    <Theory>
    <InlineData("Stag3000", "7, Extended Tek Hex", "Command not understood.")>
    <InlineData("LogDev-XPRO1_UM1", "88, Intel 32-bit Hex", "Programmer did not understand last message")>
    Public Sub ARecordWithABadCheckShowsTheProgrammersError(ByVal model As String, ByVal format As String, ByVal message As String)
        Dim data = Pattern(2048, 7)
        Dim good = OnUi(Function() If(format.Contains("Tek"), PL2260B_Plus.ModConvFmts.ConvertD_TO_7(data), PL2260B_Plus.ModConvFmts.Convert16_TO_83(data)))
        ' The first record's data 07 0E become 07 0F; its check stays as it was.
        Dim bad = CType(good.Clone(), Byte())
        bad(System.Text.Encoding.ASCII.GetString(good).IndexOf("070E") + 3) = AscW("F"c)
        Using link As New OtherModelLink(model)
            link.SelectTM2716()
            Click(f.btnSendFamPin)
            OnUi(Sub() f.txtIOFormat.Text = format)
            Assert.Contains(message, LoadFile(bad).Lines())
            ' The link stays in step: the good file then loads with its sum.
            Assert.Empty(LoadFile(good))
            Assert.Equal(Hex(data.Sum(Function(b) CLng(b)) And &HFFFF).PadLeft(4, "0"c), RamSum16())
        End Using
    End Sub

    ' A JEDEC file of 2048 fuses: the fuse checksum C (fuses eight to a byte, fuse 0 in bit 0, bytes
    ' summed) and, after ETX, the transmission checksum (STX to ETX summed).
    Private Shared Function Jedec(ByRef fuseSum As String, Optional ByVal cField As String = Nothing) As String
        Dim fuses = Enumerable.Range(0, 2048).Select(Function(i) If(i Mod 7 = 0 OrElse i Mod 5 = 1, 1, 0)).ToArray()
        fuseSum = Hex(Enumerable.Range(0, 256).Sum(Function(b) Enumerable.Range(0, 8).Sum(Function(k) fuses(8 * b + k) << k)) And &HFFFF).PadLeft(4, "0"c)
        Dim text = Chr(2) & "TEST*" & vbCrLf & "QP20* QF2048*" & vbCrLf & "F0*" & vbCrLf
        For line = 0 To 2047 Step 64
            text &= "L" & line.ToString("0000") & " " & String.Concat(fuses.Skip(line).Take(64)) & "*" & vbCrLf
        Next
        text &= "C" & If(cField, fuseSum) & "*" & vbCrLf & Chr(3)
        Return text & Hex(text.Sum(Function(c) AscW(c)) And &HFFFF).PadLeft(4, "0"c)
    End Function

    ' Writes a JEDEC file (see Jedec) and sets it as the logic device file to load.
    Private Function JedecToLoad(ByRef fuseSum As String) As String
        Dim name = Path.Combine(SettingsDir, "fuses.jed")
        File.WriteAllText(name, Jedec(fuseSum))
        OnUi(Sub()
                 PL2260B_Plus.Module2260.LogicDevice = True
                 f.txtIOFormat.Text = "91, JEDEC Full, n/a"
                 f.chkSameFile.Checked = True
                 f.txtDataFile.Text = name
             End Sub)
        Return name
    End Function

    <Theory>
    <InlineData("LogicPak", "Testlogic", "TL16V8", "5A10/0020")>
    <InlineData("UniSite", "0002", "0050", "")>
    Public Sub JedecFileLoadsProgramsVerifiesAndComesBack(ByVal model As String, ByVal company As String, ByVal part As String, ByVal famPin As String)
        Using link As New ProgrammerLink(model, company, part, famPin)
            Dim fuseSum As String = Nothing
            Dim name = JedecToLoad(fuseSum)
            Click(f.btnSendFamPin)
            Assert.Empty(Click(f.btnLoadFile))
            Assert.Equal(fuseSum, OnUi(Function() f.txtFileCS.Text))
            Assert.Equal(fuseSum, RamSum16())
            Click(f.btnProgDev, "Yes", "OK")
            Click(f.btnVerDev)
            Assert.Equal("OK", OnUi(Function() f.txtVerifyDev.Text))
            ' Programming again: a LogicPak asks once whether to go on with the non-blank device.
            Dim again = Click(f.btnProgDev, "Yes", "OK")
            Assert.Equal("Device successfully Programmed and Verified with RAM data!", again.Last())
            Assert.Equal(If(model = "LogicPak", 2, 1), again.Count)
            If model = "LogicPak" Then Assert.Equal("Did not successfully program Device!", Click(f.btnProgDev, "No", "OK").Last())
            Dim created = Path.Combine(SettingsDir, "created" & Guid.NewGuid().ToString("N") & ".jed")
            Click(f.btnCreateFile, "OK:U1", "Save:" & created)
            Dim fuseDigits = Function(t As String) String.Concat(t.Split("*"c).Select(Function(x) x.Trim()).Where(Function(x) x.StartsWith("L")).Select(Function(x) x.Split(" "c)(1)))
            Assert.Equal(fuseDigits(File.ReadAllText(name)), fuseDigits(File.ReadAllText(created)))
            OnUi(Sub() f.txtDataFile.Text = created)
            Assert.Empty(Click(f.btnLoadFile))
            Assert.Equal(fuseSum, OnUi(Function() f.txtFileCS.Text))
            Assert.Equal(fuseSum, RamSum16())
            ' A C field that the fuses do not sum to loads with the caution.
            File.WriteAllText(name, Jedec(fuseSum, "1234"))
            OnUi(Sub() f.txtDataFile.Text = name)
            Assert.Contains("CAUTION: File and RAM Checksums do not agree!", Assert.Single(Click(f.btnLoadFile)))
            ' A fuse map larger than the buffer that the block size gives is not saved.
            Dim size As String = OnUi(Function() f.txtBlockSize.Text)
            OnUi(Sub() f.txtBlockSize.Text = "1")
            Try
                Dim cut = Path.Combine(SettingsDir, "cut.jed")
                Assert.StartsWith("Unable to read data from Programmer. Will abort!", Click(f.btnCreateFile, "OK:U1", "Save:" & cut).Last())
                Assert.False(File.Exists(cut))
            Finally
                OnUi(Sub() f.txtBlockSize.Text = size)
            End Try
        End Using
    End Sub

    ' A JEDEC load on a model without a setup command for it sends no other command in its place.
    <Fact>
    Public Sub JedecLoadOnA288RepeatsNoCommand()
        Using link As New ProgrammerLink("288", "Testmaker", "TM2716", "1910/0024")
            Click(f.btnSendFamPin)
            JedecToLoad(Nothing)
            Click(f.btnLoadFile)
            Assert.Contains("I{cr}" & vbCrLf & "R{cr}" & vbCrLf & "19100024@{cr}", OnUi(Function() Forms.frmSerMon.rtbSend.Text))
        End Using
    End Sub

    ' A GangPak loads a set of two chips with the block size of the two.
    <Fact>
    Public Sub GangPakLoadsASetWithTheSetsBlockSize()
        Using link As New ProgrammerLink("GangPak", "Testmaker", "TM2716", "1910/0024")
            Click(f.btnSendFamPin)
            OnUi(Sub() f.numSetSize.Value = 2)
            Try
                LoadFile(Pattern(4096, 7))
            Finally
                OnUi(Sub() f.numSetSize.Value = 1)
            End Try
            Assert.Contains("I{cr}" & vbCrLf & "1000;{cr}", OnUi(Function() Forms.frmSerMon.rtbSend.Text))
        End Using
    End Sub

    <Fact>
    Public Sub LogicPakConfigurationSurvivesSavingTheSettings()
        Dim sets = {"Settings1.txt", "Settings2.txt"}.Select(Function(n) Path.Combine(SettingsDir, n)).ToArray()
        Dim saved = sets.Select(Function(n) File.ReadAllBytes(n)).ToArray()
        Try
            Using link As New ProgrammerLink("LogicPak")
                Dim config = OnUi(Function() f.txtPAKConfig.Text)
                Assert.StartsWith("LOGICPAK", config)
                Click(f.btnSaveSettings)
                OnUi(Sub() f.txtPAKConfig.Text = "")
                Click(f.btnGetSettings)
                Assert.Equal(config, OnUi(Function() f.txtPAKConfig.Text))
            End Using
        Finally
            File.WriteAllBytes(sets(0), saved(0)) : File.WriteAllBytes(sets(1), saved(1))
        End Try
    End Sub

    <Fact>
    Public Sub EH4ASetsADeviceAndReadsTheThreeChecksums()
        Dim master = Enumerable.Range(0, 2048).Select(Function(i) CByte((i * 5) Mod 251)).ToArray()
        ProgrammerLink.With4A(master, Sub(eh)
                                          Click(eh.btnRemote)
                                          Click(eh.btnMSTRcs)
                                          Click(eh.btnLoad)
                                          Click(eh.btnRAMcs)
                                          Click(eh.btnCOPYcs)
                                          Dim masterSum = Hex(master.Sum(Function(b) CLng(b)) And &HFFFF).PadLeft(4, "0"c)
                                          Assert.Equal(masterSum, OnUi(Function() eh.txtMSTRCkSm.Text))
                                          Assert.Equal(masterSum, OnUi(Function() eh.txtRAMCkSm.Text))
                                          Assert.Equal("F800", OnUi(Function() eh.txtCOPYCkSm.Text))
                                      End Sub)
    End Sub

    <Fact>
    Public Sub EH4AOpensOnlyOnAChosenPort()
        Dim f = MainMenu()
        ' A failure would end in the main menu's close prompt, which Cancel keeps open.
        Assert.Empty(Answering({"Cancel"}, Sub()
                                               f.lbxCOMMPort.SelectedIndex = -1
                                               Forms.frmModel.lstModelsOTHERS.SelectedItem = "E-H 4A"
                                               Raise(Forms.frmModel.btnOK, "OnClick")
                                           End Sub))
        Assert.False(OnUi(Function() Application.OpenForms.OfType(Of frm4A).Any()))
    End Sub
End Class
