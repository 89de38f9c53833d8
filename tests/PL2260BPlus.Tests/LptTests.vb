''' <summary>A UniSite over the parallel port: the programmer jobs, and the way back to serial.</summary>
Public Class UniSiteLptTests
    Inherits SerialLinkTests
    Implements IClassFixture(Of UniSiteLptLink)

    ''' <summary>
    ''' The fixture link is built once for the class and handed to the SerialLinkTests constructor,
    ''' so that class's checks are made over the parallel port.
    ''' </summary>
    Public Sub New(ByVal link As UniSiteLptLink)
        MyBase.New(link)
    End Sub

    <Fact>
    Public Sub SwitchingToTheSerialPortAndBackConnects()
        ' The fixture must leave the program on the parallel port. Opening a serial link clears
        ' the flag, so LPT1 is connected again at the end and the shared link is back for the
        ' class's other tests.
        Assert.True(PL2260B_Plus.Module2260.bLPTport)
        Using serial As New UniSiteLink()
            Assert.Contains(serial.ConnectMessages, Function(m) m.Contains("connection successful"))
            Assert.False(PL2260B_Plus.Module2260.bLPTport)
        End Using
        Assert.Contains(ProgrammerLink.Connect("LPT1"), Function(m) m.Contains("connection successful"))
        Assert.True(PL2260B_Plus.Module2260.bLPTport)
    End Sub

    <Fact>
    Public Sub AnAbsentPortFailsWithTheProgramsMessage()
        ' Nothing answers on LPT2, so the connect times out. Connecting LPT1 afterwards puts the
        ' fixture link back for the other tests.
        Assert.Contains(ProgrammerLink.Connect("LPT2"), Function(m) m.StartsWith("Unable to send command to Programmer. Timeout exceeded!"))
        Assert.Contains(ProgrammerLink.Connect("LPT1"), Function(m) m.Contains("connection successful"))
    End Sub
End Class
