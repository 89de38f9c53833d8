''' <summary>
''' The windows the program opens from the main menu and its other forms, opened the way their
''' callers open them, with the content those callers put in.
''' </summary>
Public Class FormTests

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub MyMsgBoxHandsBackItsCheckBoxAndAnswer(ByVal flag As Boolean)
        Dim shownChecked As Boolean = Not flag
        Dim result As MsgBoxResult
        Dim asked As New List(Of String)
        ' The handler receives the open dialog. The list Answering returns must be empty, so no
        ' other message may appear while Show runs.
        Assert.Empty(Answering({}, Sub() result = myMsgBox.Show("Text", "Title", myMsgBox.Buttons.YesNo, myMsgBox.Icon.Question, "Stop asking", flag),
                               Sub(d)
                                   Dim b = CType(d, myMsgBox)
                                   asked.Add(b.lblMessage.Text)
                                   shownChecked = b.chkFlag.Checked
                                   ' Inverting the tick before clicking No lets the test tell the
                                   ' tick the box was shown with from the tick it hands back.
                                   b.chkFlag.Checked = Not b.chkFlag.Checked
                                   b.btnNo.PerformClick()
                               End Sub))
        Assert.Equal({"Text"}, asked)
        Assert.NotEqual(flag, shownChecked)
        Assert.Equal(MsgBoxResult.No, result)
    End Sub

    <Fact>
    Public Sub HandshakeIsSavedAndReadBackWithTheSettings()
        Dim f = MainMenu()
        Dim file = Path.Combine(SettingsDir, "Settings1.txt")
        Dim saved = IO.File.ReadAllText(file)
        Dim h = OnUi(Function() Forms.frmHandshake)
        Dim before = OnUi(Function() h.grpHandshake.Controls.OfType(Of RadioButton).First(Function(r) r.Checked))
        Try
            OnUi(Sub()
                     ' Set 1 is chosen before saving, and the file the test reads is
                     ' Settings1.txt.
                     f.rbSet1.Checked = True
                     h.rbXonXoffRTS.Checked = True
                     PL2260B_Plus.GetSaveSettings.SaveSettings()
                     h.rbNone.Checked = True
                 End Sub)
            ' Each saved radio appears as its checked state, "~", a number and its name. The
            ' chosen radio is saved as True, and rbDefault, which is not chosen, as False.
            Assert.Contains("True~34 rbXonXoffRTS Checked", IO.File.ReadAllText(file))
            Assert.Contains("False~29 rbDefault Checked", IO.File.ReadAllText(file))
            OnUi(Sub() PL2260B_Plus.GetSaveSettings.GetSettings())
            Assert.True(OnUi(Function() h.rbXonXoffRTS.Checked And Not h.rbNone.Checked))
            ' A file short of lines (an older layout) is refused.
            IO.File.WriteAllLines(file, IO.File.ReadAllLines(file).Take(40))
            ' The refusal comes as a message, which Answering records in the list it returns.
            Assert.Contains("Settings File is incomplete!", Answering({}, Sub() PL2260B_Plus.GetSaveSettings.GetSettings()))
        Finally
            IO.File.WriteAllText(file, saved)
            OnUi(Sub() before.Checked = True)
        End Try
    End Sub

    <Fact>
    Public Sub SearchesShowTheirResultWindows()
        Dim f = MainMenu()
        OnUi(Sub()
                 f.chkTitle.Checked = False
                 f.txtCRC32.Text = "0x51E7ADF2"
                 Press(f.txtCRC32, ChrW(13))
             End Sub)
        Assert.True(OnUi(Function() Forms.frmCRC32.Visible))
        Dim crc = OnUi(Function() Forms.frmCRC32.txtCRC32.Text)
        Assert.StartsWith("CRC SEARCH PARAMETER: 0x51E7ADF2", crc)
        ' The result text numbers its matches. The first match must be the test board's entry.
        Assert.Contains("1:           u6.2716 ; Test Board 6 (made-up)", crc)
        OnUi(Sub()
                 Forms.frmCRC32.Close()
                 f.txtDevID.Text = "7E02"
                 Raise(f.txtDevID, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                 Forms.frmDevice_ID_Search.btnDetails.PerformClick()
             End Sub)
        Dim grid = OnUi(Function() Forms.frmDevIDSrch.dgvPSX500)
        Assert.True(OnUi(Function() Forms.frmDevIDSrch.Visible))
        Assert.Equal("7E02", OnUi(Function() Forms.frmDevIDSrch.txtpartNumber.Text))
        ' Every cell of the first grid row is read as a string. The row must hold the ID followed
        ' by the maker, part and family/pin.
        Assert.Equal({"7E02", "Testmaker", "TM2764", "1910/0028"}, OnUi(Function() grid.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).ToArray()))
        OnUi(Sub()
                 Forms.frmDevIDSrch.Close()
                 Forms.frmDevice_ID_Search.Close()
             End Sub)
    End Sub

    ''' <summary>
    ''' The three charts need only two legend windows: both the 78 and the 80 chart open
    ''' frm78_80Chart.
    ''' </summary>
    <Theory>
    <InlineData("rbWallChart", "frmDevNotes", "86 WALL CHART LEGEND")>
    <InlineData("rb80WallChart", "frm78_80Chart", "78 / 80 WALL CHART LEGEND")>
    <InlineData("rb78WallChart", "frm78_80Chart", "78 / 80 WALL CHART LEGEND")>
    Public Sub FindDeviceShowsTheLegendOfItsChart(ByVal chart As String, ByVal legend As String, ByVal title As String)
        Dim find = OnUi(Function() Forms.frmFindDevice)
        ' Show and the radio click run inside Answering, so any message box they raise is
        ' answered. Its list is not checked here.
        Answering({}, Sub()
                          find.Show()
                          CType(find.Controls.Find(chart, True)(0), RadioButton).Checked = True
                          find.btnshowNotes.PerformClick()
                      End Sub)
        ' Application.OpenForms looks the window up by its Name. It gives Nothing when no such
        ' form is open, which Assert.NotNull rules out.
        Dim w = OnUi(Function() Application.OpenForms(legend))
        Assert.NotNull(w)
        Assert.StartsWith(title, OnUi(Function() w.Controls("txtLegend").Text))
        OnUi(Sub()
                 w.Close()
                 find.Close()
             End Sub)
    End Sub

    <Theory>
    <InlineData("Stag3000", False, "btnRS232Hints", "Stag3000")>
    <InlineData("Minato1890A", False, "btnRS232Hints", "Minato")>
    <InlineData("UniPak2", False, "btnTip", "TIPS TO SPLIT IMAGE")>
    <InlineData("UniPak2", True, "btnTip", "GAL")>
    Public Sub HintAndTipWindowsOpenWithText(ByVal model As String, ByVal logic As Boolean, ByVal button As String, ByVal text As String)
        Dim f = MainMenu()
        ' The model and LogicDevice are shared module state. The Finally block puts the model back
        ' and leaves LogicDevice False for the tests that follow.
        Dim oldModel = PL2260B_Plus.Module2260.strModel
        Dim before = OnUi(Function() Application.OpenForms.Cast(Of Form).ToList())
        Dim opened As Form = Nothing
        Dim said As List(Of String)
        Try
            PL2260B_Plus.Module2260.strModel = model
            PL2260B_Plus.Module2260.LogicDevice = logic
            said = Answering({}, Sub()
                                     Raise(f.Controls.Find(button, True)(0), "OnClick")
                                     opened = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) Not before.Contains(x))
                                 End Sub)
        Finally
            PL2260B_Plus.Module2260.strModel = oldModel
            PL2260B_Plus.Module2260.LogicDevice = False
        End Try
        ' A window that stays open is modeless and has its text in its first control. A modal one
        ' was closed by Answering, and its text arrives in the list instead.
        If opened Is Nothing Then
            ' A hint window is modal: Answering read its text and closed it.
            Assert.Contains(text, Assert.Single(said))
        Else
            Assert.Empty(said)
            Assert.Contains(text, OnUi(Function() opened.Controls(0).Text))
            OnUi(Sub() opened.Close())
        End If
    End Sub

End Class

''' <summary>The programmer stand-in as a UniPak2, connected with no device set.</summary>
Public Class FormsLink
    Inherits ProgrammerLink
    ''' <summary>
    ''' The base class is given the model name "UniPak2".
    ''' </summary>
    Public Sub New()
        MyBase.New("UniPak2")
    End Sub
End Class

''' <summary>The windows that show what the programmer stand-in sends.</summary>
Public Class FormsWithProgrammerTests
    Implements IClassFixture(Of FormsLink)

    ''' <summary>
    ''' xUnit makes a new test-class instance for each test, so MainMenu() runs once per test.
    ''' </summary>
    Private ReadOnly f As frmMainMenu = MainMenu()

    ''' <summary>
    ''' Taking the fixture makes xUnit create one FormsLink for all tests of this class and dispose
    ''' of it after the last one.
    ''' </summary>
    Public Sub New(ByVal link As FormsLink)
    End Sub

    ''' <summary>
    ''' Each call rewrites the main menu's device fields and LogicDevice. Block size and I/O format
    ''' are the same for every device the tests use.
    ''' </summary>
    Private Sub UseDevice(ByVal company As String, ByVal part As String, ByVal famPin As String, ByVal wordSize As String, ByVal logic As Boolean)
        OnUi(Sub()
                 f.chkShowInfo.Checked = False
                 f.txtCompany.Text = company : f.txtPartNumber.Text = part : f.txtFam_Pin.Text = famPin
                 f.txtWordSize.Text = wordSize : f.txtBlockSize.Text = "800"
                 f.txtIOFormat.Text = "16, Absolute Binary"
                 PL2260B_Plus.Module2260.LogicDevice = logic
             End Sub)
    End Sub

    ''' <summary>Reads an 8-bit device (RAM then holds its bytes), then a 4-bit one; returns the
    ''' myMsgBox questions asked on the second read, answered by answer (no other box may show).</summary>
    Private Function ReadFourBitDevice(ByVal answer As Action(Of myMsgBox)) As List(Of String)
        ' The 8-bit read runs after Send Fam/Pin. Neither step may raise a message.
        UseDevice("Testmaker", "TM2716", "1910/0024", "8", False)
        Assert.Empty(Answering({}, Sub()
                                       f.btnSendFamPin.PerformClick()
                                       f.btnLoadDevice.PerformClick()
                                   End Sub))
        UseDevice("Testmaker", "TM2716", "1910/0024", "4", False)
        Dim asked As New List(Of String)
        ' Every myMsgBox is recorded by its text and then handed to answer to be closed. Anything
        ' else shown ends up in the list, which must be empty.
        Assert.Empty(Answering({}, Sub() f.btnLoadDevice.PerformClick(),
                               Sub(d)
                                   asked.Add(CType(d, myMsgBox).lblMessage.Text)
                                   answer(CType(d, myMsgBox))
                               End Sub))
        Return asked
    End Function

    <Fact>
    Public Sub ClearRamQuestionIsAskedUntilItsBoxIsTicked()
        Dim question = "Clear RAM to eliminate residual non-zero Hi nibbles in programmer RAM?" & vbCrLf & vbCrLf &
                       "Click 'Yes' to clear; 'No' to proceed without clearing."
        ' Answering Yes clears RAM, and the command status afterwards must be "Pass".
        Dim said = ReadFourBitDevice(Sub(b) b.btnYes.PerformClick())
        Assert.Equal({question}, said)
        Assert.Equal("Pass", PL2260B_Plus.Module2260.strCmdStatus)
        ' Cleared RAM needs no clearing for the next 4-bit read.
        Assert.Empty(Answering({}, Sub() f.btnLoadDevice.PerformClick()))
        ' ReadFourBitDevice does the 8-bit read again, so the question comes back. The box must
        ' open unticked; ticking it before No should stop further asking.
        said = ReadFourBitDevice(Sub(b)
                                     Assert.False(b.chkFlag.Checked)
                                     b.chkFlag.Checked = True
                                     b.btnNo.PerformClick()
                                 End Sub)
        Assert.Equal({question}, said)
        ' After the tick, the question is not asked again. The closing handler would run only if
        ' it were, and the list must stay empty.
        Assert.Empty(ReadFourBitDevice(Sub(b) b.Close()))
    End Sub

    <Fact>
    Public Sub HexEditorDataChecksShowTheSumsOfTheSelection()
        UseDevice("Testmaker", "TM2716", "1910/0024", "8", False)
        Answering({}, Sub() f.btnViewRAM.PerformClick())
        Dim ed = OnUi(Function() Forms.frmHexEdit)
        Dim selected = OnUi(Function()
                                ' One row is 16 bytes of "XX " (48 characters). Selecting 47
                                ' characters takes the whole first row except its trailing space.
                                ed.rtbHexTbl.Select(0, 3 * 16 - 1)
                                Return ed.rtbHexTbl.SelectedText
                            End Function)
        ' The selected digits are parsed back into bytes, so the expected checks are computed from
        ' exactly what was selected.
        Dim data = selected.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) Convert.ToByte(x, 16)).ToArray()
        Assert.NotEmpty(data)
        Assert.Empty(Answering({}, Sub() ed.SumcheckToolStripMenuItem.PerformClick()))
        Assert.True(OnUi(Function() Forms.frmDataChecks.Visible))
        Dim checks = OnUi(Function() Forms.frmDataChecks.txtDataChecks.Text)
        Assert.StartsWith("Byte Sumcheck  = ", checks)
        ' Hex drops leading zeros. Padding to 8 digits matches the window's fixed-width CRC32B.
        Assert.Contains("CRC32B = 0x" & Hex(Crc32B.ComputeChecksum(data)).PadLeft(8, "0"c), checks)
        Answering({}, Sub()
                          Forms.frmDataChecks.Close()
                          ed.Close()
                      End Sub)
    End Sub

End Class

''' <summary>The fuse map of a logic device, from a stand-in of its own (its read leaves the
''' stand-in in logic mode).</summary>
Public Class FuseMapTests
    Implements IClassFixture(Of FormsLink)

    Private ReadOnly f As frmMainMenu = MainMenu()

    Public Sub New(ByVal link As FormsLink)
    End Sub

    <Fact>
    Public Sub ViewRamOfALogicDeviceShowsItsFuseMap()
        OnUi(Sub()
                 ' A logic device is chosen with no word size. LogicDevice True makes View RAM
                 ' open the fuse map instead of the hex editor.
                 f.txtCompany.Text = "Testlogic" : f.txtPartNumber.Text = "TL16V8" : f.txtFam_Pin.Text = "5A10/0020"
                 f.txtBlockSize.Text = "800"
                 PL2260B_Plus.Module2260.LogicDevice = True
             End Sub)
        Try
            Answering({}, Sub() f.btnSendFamPin.PerformClick())
            Assert.Empty(Answering({}, Sub() f.btnViewRAM.PerformClick()))
            Dim map = OnUi(Function() Forms.frmfuseMap)
            Assert.True(OnUi(Function() map.Visible))
            Assert.Equal("TL16V8", OnUi(Function() map.txtPN.Text))
            Dim text = OnUi(Function() map.txtFusemap.Text)
            Assert.StartsWith("0 or X = Intact;  1 or - = Open" & vbCrLf, text)
            ' The map must contain at least one run of 8 fuse digits, each 0 or 1.
            Assert.Matches("[01]{8}", text)
            ' While the fuse map is open, Load Device on the main menu is disabled. It must be
            ' enabled again once the map closes.
            Assert.False(OnUi(Function() f.btnLoadDevice.Enabled))
            OnUi(Sub() map.Close())
            Assert.True(OnUi(Function() f.btnLoadDevice.Enabled))
        Finally
            ' LogicDevice is reset even when an assertion fails, so later tests do not inherit
            ' logic mode.
            PL2260B_Plus.Module2260.LogicDevice = False
        End Try
    End Sub

End Class
