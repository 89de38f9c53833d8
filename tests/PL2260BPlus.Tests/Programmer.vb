''' <summary>
''' The programmer stand-in (stubs/programmer) behind a pseudo-terminal, or behind the parallel
''' port's stand-in (stubs/inpout32.c) through a socket, and the main menu connected to it as the
''' user does it: model set as the settings set it, port listed and chosen, connection tested.
''' </summary>
Public MustInherit Class ProgrammerLink
    Implements IDisposable

    ''' <summary>A port of this run's own, so that runs side by side don't share one.</summary>
    Public Shared ReadOnly Port As String = "/dev/ttyS" & (100 + Process.GetCurrentProcess().Id Mod 900)
    Private ReadOnly socat As Process
    Public ReadOnly Model As String
    Public ReadOnly ConnectMessages As List(Of String)
    Public ReadOnly Version, RamSize As String

    Protected Sub New(ByVal model As String, ByVal company As String, ByVal part As String, ByVal famPin As String,
                      Optional ByVal lpt As Boolean = False)
        Me.Model = model
        Dim programmer = String.Format("""EXEC:mono {0}/programmer/bin/Programmer.exe --model {1}""", Environment.GetEnvironmentVariable("PL2260_STUBS"), model)
        Dim link = Port
        If lpt Then
            link = Path.Combine(Path.GetTempPath(), "pl2260-lpt-" & Process.GetCurrentProcess().Id & ".sock")
            Environment.SetEnvironmentVariable("PL2260_LPT_SOCKET", link)
            socat = Process.Start("socat", "UNIX-LISTEN:" & link & ",fork " & programmer)
        Else
            socat = Process.Start("socat", "PTY,link=" & link & ",raw,echo=0 " & programmer)
        End If
        For i = 1 To 50
            If File.Exists(link) Then Exit For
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
             End Sub)
        ConnectMessages = Connect(If(lpt, "LPT1", Port.ToUpper()))
        Version = OnUi(Function() f.txtVersion.Text)
        RamSize = OnUi(Function() f.txtRAMSize.Text)
        OnUi(Sub()
                 f.txtCompany.Text = company : f.txtPartNumber.Text = part : f.txtFam_Pin.Text = famPin
                 f.txtIOFormat.Text = "16, Absolute Binary"
             End Sub)
    End Sub

    ''' <summary>Chooses the listed port whose name starts with portName and tests the connection.</summary>
    Public Shared Function Connect(ByVal portName As String) As List(Of String)
        Dim f = MainMenu()
        OnUi(Sub()
                 f.lbxCOMMPort.SelectedItem = f.lbxCOMMPort.Items.Cast(Of String).First(Function(p) p.StartsWith(portName))
                 Raise(f.lbxCOMMPort, "OnClick")
             End Sub)
        Return Answering({}, Sub() f.btnTestCOMMPort.PerformClick())
    End Function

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

Public Class UniSiteLptLink
    Inherits ProgrammerLink
    Public Sub New()
        MyBase.New("UniSite", "0001", "0010", "", lpt:=True)
    End Sub
End Class
