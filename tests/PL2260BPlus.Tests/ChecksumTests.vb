Imports System.Text

Public Class ChecksumTests

    ''' <summary>
    ''' The ASCII digits 1 to 9 are the usual CRC check input; FileJobTests.Crc with polynomial
    ''' EDB88320 (start and final XOR FFFFFFFF) and with A001 (start 0) gives the two values
    ''' expected below.
    ''' </summary>
    Private Shared ReadOnly Check As Byte() = Encoding.ASCII.GetBytes("123456789")

    <Fact>
    Public Sub Crc32OfTheCheckString()
        Assert.Equal(&HCBF43926UI, Crc32B.ComputeChecksum(Check))
    End Sub

    <Fact>
    Public Sub Crc16OfTheCheckString()
        Assert.Equal(CUShort(&HBB3D), CRC16.ComputeChecksum(Check))
    End Sub

    <Fact>
    Public Sub SumcheckShowsTheSumInTwoGroupsAndTheXor()
        MainMenu()
        Dim data As Byte() = {&H12, &H34, &HFF, &H1}
        ' 12+34+FF+01 is 146 hex, shown as eight digits in two groups of four; the XOR of the same
        ' bytes is D8.
        Assert.Equal("0000 0146", OnUi(Function() PL2260B_Plus.Module2260.Sumcheck(data)))
        Assert.Equal("D8", OnUi(Function() Forms.frmMainMenu.txtXOR.Text))
    End Sub

    <Fact>
    Public Sub FlukeSignatureOfTheCheckString()
        MainMenu()
        Assert.Equal("608B", OnUi(Function() PL2260B_Plus.Module2260.FlukeCkSum(Check)))
        OnUi(Sub() PL2260B_Plus.Module2260.FlukeCkSm(Check))
        Assert.Equal("608B", OnUi(Function() Forms.frmMainMenu.txtFlukeSig.Text))
    End Sub

End Class
