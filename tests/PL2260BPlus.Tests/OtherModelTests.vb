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

    <Theory>
    <InlineData("Stag3000")>
    <InlineData("Minato1866")>
    <InlineData("Minato1890A")>
    <InlineData("Digelec804-5")>
    <InlineData("LogDev-XPRO1_UM1")>
    Public Sub ConnectSendPartLoadFileAndSum(ByVal model As String)
        Using link As New OtherModelLink(model)
            Assert.Contains(link.ConnectMessages, Function(m) m.Contains("connection successful"))
            ' XPRO1 reports neither (ConfigForModel shows "Unknown"; the connection skips the queries).
            If Not model.Contains("XPRO1") Then Assert.Matches("^[0-9]+", link.RamSize) : Assert.NotEqual("", link.Version)
            link.SelectTM2716()
            Click(f.btnSendFamPin)
            Assert.NotEqual("", OnUi(Function() f.txtBlockSize.Text))
            Dim data = Enumerable.Range(0, 2048).Select(Function(i) CByte((i * 7) Mod 251)).ToArray()
            Dim name = Path.Combine(SettingsDir, "load2048.bin")
            File.WriteAllBytes(name, data)
            OnUi(Sub()
                     f.chkSameFile.Checked = True
                     f.txtDataFile.Text = name
                 End Sub)
            Click(f.btnLoadFile, "Yes")
            Assert.Equal(Hex(data.Sum(Function(b) CLng(b)) And &HFFFF).PadLeft(4, "0"c), RamSum16())
        End Using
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
