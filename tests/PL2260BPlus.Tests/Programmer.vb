''' <summary>
''' The programmer stand-in (stubs/programmer) behind a pseudo-terminal, and the main menu connected
''' to it as the user does it: model set as the settings set it, port listed and chosen, connection
''' tested, device sent.
''' </summary>
Public MustInherit Class ProgrammerLink
    Implements IDisposable

    Public Const Port As String = "/dev/ttyS11"
    Private ReadOnly socat As Process
    Public ReadOnly Model As String
    Public ReadOnly ConnectMessages As List(Of String)
    Public ReadOnly Version, RamSize As String

    Protected Sub New(ByVal model As String, ByVal company As String, ByVal part As String, ByVal famPin As String)
        Me.Model = model
        Dim stubs = Environment.GetEnvironmentVariable("PL2260_STUBS")
        socat = Process.Start("socat", String.Format("PTY,link={0},raw,echo=0 ""EXEC:mono {1}/programmer/bin/Programmer.exe --model {2}""", Port, stubs, model))
        For i = 1 To 50
            If File.Exists(Port) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim f = MainMenu()
        OnUi(Sub()
                 f.chkShowInfo.Checked = False
                 If Not f.grpExtras.Visible Then f.btnShowExtras.PerformClick()
                 If f.SerialPort1.IsOpen Then f.SerialPort1.Close()
                 PL2260B_Plus.Module2260.strModel = model
                 PL2260B_Plus.Module2260.LogicDevice = False
                 f.chkAutoPoll.Checked = False
                 f.ConfigForModel()
                 f.btnLstPorts.PerformClick()
                 f.lbxCOMMPort.SelectedItem = Port.ToUpper()
             End Sub)
        ConnectMessages = Answering({}, Sub() f.btnTestCOMMPort.PerformClick())
        Version = OnUi(Function() f.txtVersion.Text)
        RamSize = OnUi(Function() f.txtRAMSize.Text)
        OnUi(Sub()
                 f.txtCompany.Text = company : f.txtPartNumber.Text = part : f.txtFam_Pin.Text = famPin
                 f.txtIOFormat.Text = "16, Absolute Binary"
             End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub() If Forms.frmMainMenu.SerialPort1.IsOpen Then Forms.frmMainMenu.SerialPort1.Close())
        If Not socat.HasExited Then socat.Kill()
        socat.WaitForExit()
    End Sub
End Class

Public Class UniPak2Link
    Inherits ProgrammerLink
    Public Sub New()
        MyBase.New("UniPak2", "Testmaker", "TM2716", "1910/0024")
    End Sub
End Class

Public Class UniSiteLink
    Inherits ProgrammerLink
    Public Sub New()
        MyBase.New("UniSite", "0001", "0010", "")
    End Sub
End Class
