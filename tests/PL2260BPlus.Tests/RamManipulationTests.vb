''' <summary>
''' RAM Manipulation: on the PC routes the programmer RAM is read into OutputData, rearranged on the
''' PC and loaded back; each model takes those whose option button frmRAMSplitShuffle colours blue,
''' the programmer the others, on the whole block after View/Edit RAM has read a page.
''' </summary>
Public Class RamManipulationTests

    ''' <summary>
    ''' Each row pairs a model with the option button to pick, so each model is run through the
    ''' routes it takes itself and those it hands to the programmer.
    ''' </summary>
    <Theory>
    <InlineData("UniPak2", "rbReverse")>
    <InlineData("UniPak2", "rbInvertRAM")>
    <InlineData("201", "rbSwapNybbles")>
    <InlineData("201", "rbSwapBytes")>
    <InlineData("UniSite", "rbSplit")>
    <InlineData("UniSite", "rbShuffle")>
    <InlineData("280", "rbBlockCopy")>
    <InlineData("UniPak2", "rbSwapNybbles")>
    <InlineData("UniPak2", "rbSwapBytes")>
    <InlineData("UniPak2", "rbSplit")>
    <InlineData("UniPak2", "rbShuffle")>
    <InlineData("UniPak2", "rbBlockCopy")>
    <InlineData("UniSite", "rbInvertRAM")>
    <InlineData("UniSite", "rbTestPattern")>
    Public Sub EachRouteRearrangesTheRam(ByVal model As String, ByVal route As String)
        Dim uni As Boolean = model = "UniSite"
        ' UniSite takes the device as company 0001, part 0010 and no family/pin; UniPak2, 201 and
        ' 280 take Testmaker TM2716 with 1910/0024.
        Using New ProgrammerLink(model, If(uni, "0001", "Testmaker"), If(uni, "0010", "TM2716"), If(uni, "", "1910/0024"))
            Dim f = MainMenu()
            Answering({}, Sub() f.btnSendFamPin.PerformClick())
            ' The block size is shown in hex once Send Fam/Pin has set the device; "800" gives
            ' 2048 bytes.
            Dim size As Integer = OnUi(Function() Convert.ToInt32(f.txtBlockSize.Text, 16))
            ' Adding i \ 251 keeps the bytes from repeating every 256; i = 2 gives 14.
            Dim data As Byte() = Enumerable.Range(0, size).Select(Function(i) CByte((i * 7 + i \ 251) Mod 256)).ToArray()
            Dim name As String = Path.Combine(SettingsDir, "ram-" & route & ".bin")
            File.WriteAllBytes(name, data)
            ' The RAM is loaded from the file and one page is viewed before the route runs;
            ' OutputData is cleared first so that Create File's result, not a leftover, is
            ' checked.
            Dim said As List(Of String) = Answering({}, Sub()
                                                            f.chkSameFile.Checked = True
                                                            f.txtDataFile.Text = name
                                                            f.btnLoadFile.PerformClick()
                                                            f.btnViewRAM.PerformClick()
                                                            Forms.frmHexEdit.Close()
                                                            f.btnSplitShuffle.PerformClick()
                                                            Dim r = Forms.frmRAMSplitShuffle
                                                            CType(r.Controls.Find(route, True)(0), RadioButton).Checked = True
                                                            ' The block copy fields are hex: 0x100 bytes from 0
                                                            ' go to 0x400.
                                                            If route = "rbBlockCopy" Then r.txtBlockSize.Text = "100" : r.txtFromAddr.Text = "0" : r.txtToAddr.Text = "400"
                                                            r.btnExecute.PerformClick()
                                                            r.Close()
                                                            f.chkNoFile.Checked = True
                                                            PL2260B_Plus.Module2260.OutputData = Nothing
                                                            f.btnCreateFile.PerformClick()
                                                            f.chkNoFile.Checked = False
                                                        End Sub)
            Dim half As Integer = size \ 2
            Dim expected As Byte() = Enumerable.Range(0, size).Select(
                Function(i)
                    Select Case route
                        Case "rbReverse" : Return data(size - 1 - i)
                        Case "rbInvertRAM" : Return CByte(255 - data(i))
                        Case "rbTestPattern" : Return CByte(0)
                        ' Swapping nybbles turns 0x3A into 0xA3.
                        Case "rbSwapNybbles" : Return CByte((data(i) Mod 16) * 16 + data(i) \ 16)
                        ' Flipping the low bit swaps neighbours: i = 4 reads data(5).
                        Case "rbSwapBytes" : Return data(i Xor 1)
                        ' i = 0x450 reads data(0x50); bytes outside 0x400 to 0x4FF stay put.
                        Case "rbBlockCopy" : Return data(If(i >= &H400 AndAlso i < &H500, i - &H400, i))
                        ' With size 8, half is 4, so i = 5 reads data(3), the second odd byte.
                        Case "rbSplit" : Return If(i < half, data(2 * i), data(2 * (i - half) + 1))
                        ' Shuffle interleaves the halves: with size 8, i = 3 reads data(5).
                        Case Else : Return data(i \ 2 + If(i Mod 2 = 0, 0, half))
                    End Select
                End Function).ToArray()
            ' An empty join means no box was shown at any step.
            Assert.Equal("", String.Join("|", said))
            Assert.Equal(expected, PL2260B_Plus.Module2260.OutputData)
        End Using
    End Sub

End Class
