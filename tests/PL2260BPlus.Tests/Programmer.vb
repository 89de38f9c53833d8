''' <summary>
''' The programmer stand-in (stubs/programmer) behind a pseudo-terminal, or behind the parallel
''' port's stand-in (stubs/inpout32.c) through a socket, and the main menu connected to it as the
''' user does it: model set as the settings set it, port listed and chosen, connection tested.
''' </summary>
Public Class ProgrammerLink
    Implements IDisposable

    ''' <summary>The port of the stand-in started last: each start takes a name of its own, so that
    ''' runs side by side, and a port being torn down, are never taken for it.</summary>
    Public Shared Port As String
    Private Shared starts As Integer
    Private ReadOnly socat As Process
    Private ReadOnly socket As String
    Public ReadOnly ConnectMessages As List(Of String)
    Public ReadOnly Version, RamSize As String

    ''' <summary>Connects to the stand-in as model; with company, sets that device as Select Device does.</summary>
    Public Sub New(ByVal model As String, Optional ByVal company As String = Nothing, Optional ByVal part As String = "",
                   Optional ByVal famPin As String = "", Optional ByVal lpt As Boolean = False)
        If lpt Then
            socket = Path.Combine(Path.GetTempPath(), "pl2260-lpt-" & Process.GetCurrentProcess().Id & "-" & (starts + 1) & ".sock")
            Environment.SetEnvironmentVariable("PL2260_LPT_SOCKET", socket)
        End If
        socat = StartStandIn("--model " & model, socket)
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
        If company Is Nothing Then Exit Sub
        OnUi(Sub()
                 f.txtCompany.Text = company : f.txtPartNumber.Text = part : f.txtFam_Pin.Text = famPin
                 f.txtIOFormat.Text = "16, Absolute Binary"
             End Sub)
    End Sub

    ''' <summary>Starts the stand-in with args behind Port (or behind socket) and waits until it is there;
    ''' the I/O monitor is cleared first, as its whole text is laid out anew at each line it takes.</summary>
    Public Shared Function StartStandIn(ByVal args As String, Optional ByVal socket As String = Nothing) As Process
        OnUi(Sub()
                 Forms.frmSerMon.rtbSend.Clear()
                 Forms.frmSerMon.rtbReceive.Clear()
             End Sub)
        Dim programmer = String.Format("""EXEC:mono {0}/programmer/bin/Programmer.exe {1}""", Environment.GetEnvironmentVariable("PL2260_STUBS"), args)
        starts += 1
        If socket Is Nothing Then Port = "/dev/ttyS" & (100 + (Process.GetCurrentProcess().Id * 32 + starts) Mod 900)
        Dim link = If(socket, Port)
        File.Delete(link)
        Dim socat = Process.Start("socat", If(socket Is Nothing, "PTY,link=" & link & ",raw,echo=0 ", "UNIX-LISTEN:" & link & ",fork ") & programmer)
        For i = 1 To 300
            If File.Exists(link) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return socat
    End Function

    ''' <summary>Chooses the listed port whose name starts with portName and tests the connection.</summary>
    Public Shared Function Connect(ByVal portName As String) As List(Of String)
        Dim f = MainMenu()
        OnUi(Sub()
                 f.lbxCOMMPort.SelectedItem = f.lbxCOMMPort.Items.Cast(Of String).First(Function(p) p.StartsWith(portName))
                 Raise(f.lbxCOMMPort, "OnClick")
             End Sub)
        Return Answering({}, Sub() f.btnTestCOMMPort.PerformClick())
    End Function

    ''' <summary>
    ''' Runs body with frm4A open on the E-H 4A stand-in, whose master socket holds master, and
    ''' device D2 set: the port chosen in the main menu, then Select Programmer's E-H 4A, which
    ''' leaves the main menu's model as it is.
    ''' </summary>
    Public Shared Sub With4A(ByVal master As Byte(), ByVal body As Action(Of frm4A))
        Dim image = Path.Combine(SettingsDir, "master4a.bin")
        File.WriteAllBytes(image, master)
        Dim socat = StartStandIn("--model 4A --image " & image)
        Try
            ' frm4A closes the port after each reply; this handle keeps the pseudo-terminal open.
            Using hold As New FileStream(Port, FileMode.Open, FileAccess.Read)
                Dim f = MainMenu()
                Dim model = OnUi(Function()
                                     If f.SerialPort1.IsOpen Then f.SerialPort1.Close()
                                     f.btnLstPorts.PerformClick()
                                     f.lbxCOMMPort.SelectedItem = Port.ToUpper()
                                     Return f.txtProgrammer.Text
                                 End Function)
                Answering({}, Sub() Raise(f.btnSelectProg, "OnClick"),
                          Sub(d)
                              CType(d, frmModel).lstModelsOTHERS.SelectedItem = "E-H 4A"
                              CType(d, frmModel).btnOK.PerformClick()
                          End Sub)
                Assert.Equal(model, OnUi(Function() f.txtProgrammer.Text))
                Dim eh = OnUi(Function()
                                  Assert.True(Forms.frm4A.Visible)
                                  Forms.frm4A.rbD2.Checked = True
                                  Return Forms.frm4A
                              End Function)
                body(eh)
                OnUi(Sub() eh.Close())
            End Using
        Finally
            StopStandIn(socat)
        End Try
    End Sub

    Public Shared Sub StopStandIn(ByVal socat As Process)
        OnUi(Sub() If Forms.frmMainMenu.SerialPort1.IsOpen Then Forms.frmMainMenu.SerialPort1.Close())
        ' SIGTERM lets socat remove its link; a link left behind would stand in a later start's way.
        If Not socat.HasExited Then Process.Start("kill", CStr(socat.Id)).WaitForExit()
        If Not socat.WaitForExit(5000) Then socat.Kill() : socat.WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        StopStandIn(socat)
        If socket IsNot Nothing Then File.Delete(socket)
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
        MyBase.New("UniSite", "0001", "0010")
    End Sub
End Class

Public Class UniSiteLptLink
    Inherits ProgrammerLink
    Public Sub New()
        MyBase.New("UniSite", "0001", "0010", lpt:=True)
    End Sub
End Class
