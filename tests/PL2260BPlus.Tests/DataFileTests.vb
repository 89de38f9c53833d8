Imports PL2260B_Plus.Module2260

''' <summary>
''' The jobs that read the data files of src/Data, run from the main menu for a generic model
''' (Model 60), a UniSite and a Stag3000, each with a memory and a logic part.
''' </summary>
Public Class DataFileTests

    ''' <summary>Applies model as Select Programmer does; no programmer is connected.</summary>
    Private Shared Function UseModel(ByVal model As String, Optional ByVal logic As Boolean = False) As frmMainMenu
        ' Every test starts from the same main menu: Show Info off and the More and Extras groups
        ' shown, because PerformClick only clicks a button that can be selected, which needs its
        ' group to be visible.
        Dim f = MainMenu()
        OnUi(Sub()
                 f.chkShowInfo.Checked = False
                 ' The Show buttons toggle their group, so each is clicked only while its group is
                 ' hidden.
                 If Not f.grpMore.Visible Then f.btnShowMore.PerformClick()
                 If Not f.grpExtras.Visible Then f.btnShowExtras.PerformClick()
                 strModel = model
                 f.ConfigForModel()
                 LogicDevice = logic
             End Sub)
        Return f
    End Function

    <Theory>
    <InlineData("Model 60", False, "Testmaker", "TM2764", "1910/0028")>
    <InlineData("Model 60", True, "Testlogic", "TL16V8", "5A10/0020")>
    <InlineData("UniSite", False, "0001", "0011", "28")>
    <InlineData("UniSite", True, "0002", "0050", "20")>
    <InlineData("Stag3000", False, "Testmaker", "TM2764", "1910/0028")>
    <InlineData("Stag3000", True, "Testlogic", "TL16V8", "5A10/0020")>
    <InlineData("PSX500/1000", False, "Testmaker", "TM2764", "1910/0028")>
    Public Sub SelectDeviceListsCompaniesAndPartsAndFillsTheMainMenu(ByVal model As String, ByVal logic As Boolean, ByVal company As String, ByVal part As String, ByVal famPin As String)
        ' No logic flag is passed here; the memory or logic list is chosen on the dialog's own
        ' radio buttons.
        Dim f = UseModel(model)
        Dim companies As String = "", parts As String = "", others As String = ""
        ' The handler runs on the Select Device dialog; shown collects the message boxes, and none
        ' is expected.
        Dim shown = Answering({}, Sub() f.btnSelectDev.PerformClick(),
                              Sub(d)
                                  Dim s = CType(d, frmDevSelect)
                                  s.chkShowDevNotes.Checked = False
                                  ' Both buttons are cleared before one is set, so the chosen one
                                  ' always changes state and raises CheckedChanged, even if it was
                                  ' checked already.
                                  s.rbtMemory.Checked = False : s.rbtlogic.Checked = False
                                  If logic Then s.rbtlogic.Checked = True Else s.rbtMemory.Checked = True
                                  ' The items are joined with |, so the exact match below means
                                  ' the chosen model and kind list this one company only.
                                  companies = String.Join("|", s.lstCompany.Items.Cast(Of String))
                                  s.lstCompany.SelectedItem = company
                                  parts = String.Join("|", s.lstPartNumber.Items.Cast(Of String))
                                  ' FindString matches the first item that starts with the text;
                                  ' the trailing space keeps TM2764 from matching a longer number
                                  ' that begins with it, and with no match it gives -1, which
                                  ' selects no part.
                                  s.lstPartNumber.SelectedIndex = s.lstPartNumber.FindString(part & " ")
                                  ' An exception here would leave the modal form open, so it is kept as the result.
                                  Try
                                      s.btnShowOthers.PerformClick()
                                      others = String.Join("|", s.lstOthers.Items.Cast(Of String))
                                  Catch ex As Exception
                                      others = ex.Message
                                  End Try
                                  ' OK closes the dialog and carries company, part and Fam/Pin
                                  ' back to the main menu, where they are checked below.
                                  s.btnOK.PerformClick()
                              End Sub)
        Assert.Empty(shown)
        Assert.Equal(company, companies)
        Assert.Contains(part, parts)
        ' Show Others lists the part itself among those with its Fam/Pin, which UniSite items lack.
        If model <> "UniSite" Then Assert.Contains(part, others)
        ' For UniSite the three fields hold codes such as 0001, 0011 and 28 rather than names;
        ' Model 60, Stag3000 and PSX500/1000 expect the same three values.
        Assert.Equal({company, part, famPin}, OnUi(Function() {f.txtCompany.Text, f.txtPartNumber.Text, f.txtFam_Pin.Text}))
    End Sub

    <Theory>
    <InlineData("Model 60", "1", "Blank check before programming.")>
    <InlineData("UniSite", "1", "Device ID is read before programming.")>
    Public Sub DeviceFootnotesShow(ByVal model As String, ByVal note As String, ByVal text As String)
        Dim f = UseModel(model)
        Answering({}, Sub() f.btnSelectDev.PerformClick(),
                  Sub(d)
                      Dim s = CType(d, frmDevSelect)
                      ' Logic is cleared too, and Memory is unchecked before it is checked, so
                      ' Memory is freshly selected whatever state an earlier test left the dialog
                      ' in.
                      s.rbtlogic.Checked = False : s.rbtMemory.Checked = False : s.rbtMemory.Checked = True
                      ' The first company and its first part are taken, so note 1 must belong to
                      ' whichever part the data file lists first.
                      s.lstCompany.SelectedIndex = 0
                      s.lstPartNumber.SelectedIndex = 0
                      ' Show Device Notes is turned on before OK so that the notes window is
                      ' filled.
                      s.chkShowDevNotes.Checked = True
                      s.btnOK.PerformClick()
                  End Sub)
        ' The version field carries the note number, here Notes:1, and the notes window carries
        ' its text.
        Assert.Contains("Notes:" & note, OnUi(Function() f.txtVer.Text))
        Assert.Contains(text, OnUi(Function() Forms.frmDeviceNotes.txtNotes.Text))
    End Sub

    <Theory>
    <InlineData("Model 60", "list", "TL16V8", "LA-20", "8192x8")>
    <InlineData("UniSite", "list", "0050", "LA-20", "8192x8")>
    <InlineData("Stag3000", "list", "TL16V8", "RAIL-DIP", "8192x8")>
    <InlineData("Model 60", "86", "TM2764", "CART-1", "8192x8")>
    <InlineData("Model 60", "80", "TM2764", "909-1001", "8192x8")>
    <InlineData("Model 60", "78", "TM2764", "715-01", "8192x8")>
    Public Sub FindDeviceFindsAPartByPNModuleAndSize(ByVal model As String, ByVal source As String, ByVal part As String, ByVal moduleName As String, ByVal size As String)
        Dim f = UseModel(model)
        ' The form is taken before the button opens it, so every step below works on the same
        ' default instance.
        Dim d = OnUi(Function() Forms.frmFindDevice)
        ' The single answer, No, goes to the message box that opening Find Device shows.
        Answering({"No"}, Sub() f.btnFindDevice.PerformClick())
        ' found clicks a search button through OnUi and returns the result list as one |-joined
        ' string.
        Dim found = Function(search As Button) OnUi(Function()
                                                        search.PerformClick()
                                                        Return String.Join("|", d.lstDevices.Items.Cast(Of String))
                                                    End Function)
        OnUi(Sub()
                 d.chkAllPrgs.Checked = False
                 ' list searches the device list; 86, 80 and 78 each pick one of the three wall
                 ' charts.
                 Select Case source
                     Case "86" : d.rbWallChart.Checked = True
                     Case "80" : d.rb80WallChart.Checked = True
                     Case "78" : d.rb78WallChart.Checked = True
                     Case Else : d.rbtDevList.Checked = True
                 End Select
                 ' Logic parts are the TL numbers and the UniSite code 0050; everything else is
                 ' searched as memory.
                 If part.StartsWith("TL") OrElse part = "0050" Then d.rbtlogic.Checked = True Else d.rbtMemory.Checked = True
                 d.txtICPN.Text = part : d.txtModule.Text = moduleName : d.txtSizeArray.Text = size
             End Sub)
        ' Each search leaves its hits in lstDevices, so the module check reads the list that the
        ' module search has just filled.
        Assert.Contains(part, found(d.btnFindPN))
        Assert.DoesNotContain("not found", found(d.btnFindModule))
        Assert.Contains(moduleName, OnUi(Function() String.Join("|", d.lstDevices.Items.Cast(Of String))))
        ' A device-list search shows the array size in txtArraySize after a part-number search for
        ' TM2764; a wall chart is searched by the size instead, and that search must list TM2764.
        If source = "list" Then
            OnUi(Sub()
                     d.rbtMemory.Checked = True : d.txtICPN.Text = "TM2764" : d.btnFindPN.PerformClick()
                 End Sub)
            Assert.Contains(size, OnUi(Function() d.txtArraySize.Text))
        Else
            OnUi(Sub() d.rbtMemory.Checked = True)
            Assert.Contains("TM2764", found(d.btnFindArray))
        End If
        ' Closing disposes the default instance, so the next access through Forms makes a new one.
        OnUi(Sub() d.Close())
    End Sub

    <Theory>
    <InlineData("3", "0011", "0011")>
    <InlineData("3", "0050", "0050")>
    <InlineData("4", "20", "0050")>
    Public Sub UniFamilyICDetailSearchFindsAPart(ByVal column As String, ByVal criteria As String, ByVal part As String)
        Dim f = UseModel("UniSite")
        Dim d = OnUi(Function() Forms.frmUniFamICDetail)
        Dim shown = Answering({}, Sub()
                                      f.btnUniFamICs.PerformClick()
                                      ' Column 3 matches the part code itself, while column 4 with
                                      ' 20 finds 0050, the UniSite logic part whose Fam/Pin is 20
                                      ' in the Select Device test.
                                      d.txtCol1.Text = column : d.txtSrchMfg.Text = criteria : d.txtSrchPN.Text = ""
                                      d.btnFindMfgPN.PerformClick()
                                  End Sub)
        Assert.Empty(shown)
        ' Exactly one match is required, and its part code sits in the third cell of the first
        ' row.
        Assert.Equal("1", OnUi(Function() d.txtMatches.Text))
        Assert.Equal(part, OnUi(Function() CStr(d.DataGridView2.Rows(0).Cells(2).Value)))
        OnUi(Sub() d.Close())
    End Sub

    <Theory>
    <InlineData("Model 60", False, "83, Intel Hex, FFFF")>
    <InlineData("Model 60", True, "91, JEDEC Full, n/a")>
    <InlineData("UniSite", False, "87, Motorola S3, FFFFFFFF")>
    <InlineData("UniSite", True, "91, JEDEC Full, n/a")>
    <InlineData("Stag3000", False, "4, Intel Hex, FFFF")>
    <InlineData("Stag3000", True, "3, JEDEC, n/a")>
    Public Sub IOFormatListShowsTheModelsFormats(ByVal model As String, ByVal logic As Boolean, ByVal format As String)
        Dim f = UseModel(model, logic)
        Dim formats As String = ""
        Dim shown = Answering({}, Sub() f.btnIOFormat.PerformClick(),
                              Sub(d)
                                  ' Each item reads as number, name and blank-fill value, as in
                                  ' 83, Intel Hex, FFFF.
                                  formats = String.Join("|", CType(d, frmIOFormat).lstIOFormat.Items.Cast(Of String))
                                  d.Close()
                              End Sub)
        Assert.Empty(shown)
        Assert.Contains(format, formats.Split("|"c))
        ' A memory device must not list the JEDEC Full logic format, and a logic device must not
        ' list the Intel Hex memory format, so the list follows LogicDevice.
        Assert.DoesNotContain(If(logic, "83, Intel Hex, FFFF", "91, JEDEC Full, n/a"), formats.Split("|"c))
    End Sub

    ''' <summary>The rows of the extension editor that Select IO Format opens for model (the model's
    ''' formats, as frmIOFormat picks them); with extn, that row's user extension is edited first and
    ''' saved (the model's own file is rewritten, IOExtensions.csv merged line by line).</summary>
    Private Shared Function Extensions(ByVal model As String, Optional ByVal extn As String = Nothing, Optional ByVal edited As String = Nothing) As String()
        UseModel(model)
        OnUi(Sub() GetProgTest())
        Dim shown As String() = Nothing
        Dim boxes = Answering({}, Sub() Forms.frmIOFmtExtensions.ShowDialog(),
                              Sub(d)
                                  Dim grid = CType(d, frmIOFmtExtensions).DataGridView1
                                  ' Each row becomes its cells joined by commas, as in 8,91,JEDEC
                                  ' Full,JED,JD1: the fourth cell is the extension the row is
                                  ' found by, and the fifth is the one that is edited.
                                  shown = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))).ToArray()
                                  ' Without extn the grid is only read and the editor is closed.
                                  If extn Is Nothing Then d.Close() : Return
                                  grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(3).Value) = extn).Cells(4).Value = edited
                                  ' Save is queued with BeginInvoke so that it runs after this
                                  ' handler returns, with the edited cell already in the grid.
                                  d.BeginInvoke(New Action(Sub() CType(d, frmIOFmtExtensions).btnSave.PerformClick()))
                              End Sub)
        ' A save must raise exactly its confirmation box, and a plain read must raise none.
        Assert.Equal(If(extn IsNot Nothing, "Extensions Saved: File Extensions saved!", ""), boxes.Lines())
        Return shown
    End Function

    <Theory>
    <InlineData("Minato1866", "S19", "MOT")>
    <InlineData("UniPak2", "S37", "MS3")>
    Public Sub AnEditedFileExtensionIsSavedAndShownAgain(ByVal model As String, ByVal extn As String, ByVal edited As String)
        ' before is captured inside this same call, ahead of the edit.
        Dim before = Extensions(model, extn, edited)
        ' Only the edited row changes: its last two cells go from extn,extn to extn,edited, so
        ' S19,S19 becomes S19,MOT, and every other row reads the same on a fresh read.
        Assert.Equal(before.Select(Function(r) r.Replace(extn & "," & extn, extn & "," & edited)), Extensions(model))
    End Sub

    ' A "~" field ends its row in IOFormats2.csv; the rows after it (JEDEC first, which UniPak2
    ' lacks) are still read.
    <Fact>
    Public Sub AFormatRowWithANoteKeepsTheRowsAfterIt()
        Dim file As String = Path.Combine(ExeDir, "IOFormats2.csv")
        Dim saved As Byte() = IO.File.ReadAllBytes(file)
        Dim before = Extensions("UniPak2")
        Try
            Dim lines As String() = IO.File.ReadAllLines(file)
            ' The header line is kept; the other rows are written in reverse order, each ending in
            ' a ~note field, and UniPak2 must still get exactly its former rows.
            IO.File.WriteAllLines(file, lines.Take(1).Concat(lines.Skip(1).Reverse().Select(Function(l) l & ",~note")))
            Assert.Equal(before, Extensions("UniPak2"))
        Finally
            ' The file is put back byte for byte, even if the assertion fails.
            IO.File.WriteAllBytes(file, saved)
        End Try
    End Sub

    ' IOExtensions.csv is shared: a save under one model keeps what another model saved.
    <Fact>
    Public Sub EditsOfTwoModelsToTheSharedExtensionsFileBothSurvive()
        ' LogicPak saves first and UniPak2 second; the final read shows that LogicPak's JD1
        ' survived the later save.
        Extensions("LogicPak", "JED", "JD1")
        Extensions("UniPak2", "S19", "S1X")
        Assert.Contains("8,91,JEDEC Full,JED,JD1", Extensions("LogicPak"))
    End Sub

    <Theory>
    <InlineData("Model 60", "21", "Program failed")>
    <InlineData("UniSite", "23", "Blank check failed")>
    <InlineData("Stag3000", "0022", "Verify failed")>
    <InlineData("Model 60", "40", "Command not understood")>
    <InlineData("Model 60", "99", "Error unknown: Error: 99")>
    Public Sub AnErrorCodeTypedInTheErrorFieldShowsItsText(ByVal model As String, ByVal code As String, ByVal text As String)
        Dim f = UseModel(model)
        Dim shown = Answering({}, Sub()
                                      f.txtError.Text = code
                                      Raise(f.txtError, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                  End Sub)
        ' Each code gives exactly one message box holding its text; Stag3000 takes a four-digit
        ' code, and an unknown code such as 99 is reported together with the code itself.
        Assert.Contains(text, Assert.Single(shown))
    End Sub

    <Theory>
    <InlineData("7E02", "TM2764")>
    <InlineData("0250", "TL16V8")>
    <InlineData("1234", "(Not found!)")>
    Public Sub DeviceIDSearchFindsAKnownIDAndReportsAMissingOne(ByVal id As String, ByVal expected As String)
        Dim f = UseModel("UniSite")
        Dim shown = Answering({}, Sub()
                                      f.txtDevID.Text = id
                                      Raise(f.txtDevID, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                  End Sub)
        ' A missing ID also opens no message box; (Not found!) appears in the result list instead.
        Assert.Empty(shown)
        Dim lines = OnUi(Function() Forms.frmDevice_ID_Search.lstChipID.Items.Cast(Of String).ToList())
        Assert.Contains(lines, Function(l) l.Contains(expected))
        ' The ID 7E02 must match TM2764 on exactly four result lines; the other cases need only
        ' one line.
        If expected.StartsWith("TM") Then Assert.Equal(4, lines.Where(Function(l) l.Contains(expected)).Count())
        OnUi(Sub() Forms.frmDevice_ID_Search.Close())
    End Sub

    <Theory>
    <InlineData("0x5377E36B", "u4.2716")>
    <InlineData("0xbaa7da35", "u1.2716")>
    <InlineData("0xC499F363", "u20.2764")>
    Public Sub Crc32SearchFindsAKnownEntry(ByVal crc As String, ByVal ic As String)
        Dim f = UseModel("Model 60")
        ' A user table as frmCRC32_Add's Save Table and Save write one.
        File.WriteAllText(Path.Combine(SettingsDir, "Mine.CRC"), ";*User CRC32B Additions" & vbCrLf & "0xC499F363;u20.2764;User Test Board" & vbCrLf)
        Dim shown = Answering({}, Sub()
                                      f.chkTitle.Checked = False
                                      f.txtCRC32.Text = crc
                                      Press(f.txtCRC32, ChrW(13))
                                  End Sub)
        Assert.Empty(shown)
        ' The first two come from tables other than Mine.CRC, and the third comes from Mine.CRC
        ' alone; the lower-case 0xbaa7da35 is found as well.
        Assert.Contains(ic, OnUi(Function() Forms.frmCRC32.txtCRC32.Text))
        OnUi(Sub() Forms.frmCRC32.Close())
    End Sub

    <Fact>
    Public Sub Crc32SearchReportsAMissingEntry()
        Dim f = UseModel("Model 60")
        ' No declines the offer that follows a miss; in AddCrcSavesAnEntryTheSearchThenFinds a Yes
        ' opens frmCRC32_Add instead.
        Dim shown = Answering({"No"}, Sub()
                                          f.chkTitle.Checked = False
                                          f.txtCRC32.Text = "0x00000001"
                                          Press(f.txtCRC32, ChrW(13))
                                      End Sub)
        Assert.Contains("The CRC32 Signature was not found.", Assert.Single(shown))
    End Sub

    <Fact>
    Public Sub AddCrcSavesAnEntryTheSearchThenFinds()
        Dim f = UseModel("Model 60")
        ' Added.CRC holds only the header line, so the first search below misses before the save.
        File.WriteAllText(Path.Combine(SettingsDir, "Added.CRC"), ";*User CRC32B Additions")
        Dim search = Sub()
                         f.chkTitle.Checked = False
                         f.txtCRC32.Text = "0x0BADF00D"
                         Press(f.txtCRC32, ChrW(13))
                     End Sub
        Answering({"Yes"}, search)
        Dim add = OnUi(Function() Forms.frmCRC32_Add)
        Dim saved = Answering({}, Sub()
                                      ' The entry goes into the file picked in ListBox1, which
                                      ' lists Added.CRC.
                                      add.ListBox1.SelectedItem = "Added.CRC"
                                      add.txtIC.Text = "u9.2732" : add.txtGame.Text = "Added Board"
                                      add.btnSaveCRC32.PerformClick()
                                  End Sub)
        Assert.Equal("CRC32 Signature saved.", Assert.Single(saved))
        ' The same search now finds the entry, with no box and no question.
        Assert.Empty(Answering({}, search))
        Assert.Contains("u9.2732", OnUi(Function() Forms.frmCRC32.txtCRC32.Text))
        OnUi(Sub() Forms.frmCRC32.Close())
    End Sub
End Class
