''' <summary>
''' View/Edit RAM (frmHexEdit) against the stand-in as each model: a page of programmer RAM shown
''' after Load File, a byte edited and saved back; and the E-H 4A's data dump to a file.
''' </summary>
Public Class HexEditTests
    Private ReadOnly f As frmMainMenu = MainMenu()

    Private Function Click(ByVal b As Button, ParamArray answers As String()) As List(Of String)
        Return Answering(answers, Sub() b.PerformClick())
    End Function

    ' The RAM sum as the model shows it, low 16 bits (Minato: "sum, xor").
    Private Function RamSum16() As String
        Click(f.btnChkSum)
        Dim shown = OnUi(Function() f.txtRAMCS.Text).Split(","c)(0).Replace(" ", "")
        Return Strings.Right(shown.PadLeft(4, "0"c), 4)
    End Function

    Private Shared Function Sum16(ByVal data As Byte()) As String
        Return Hex(data.Sum(Function(b) CLng(b)) And &HFFFF).PadLeft(4, "0"c)
    End Function

    Private Shared Function Link(ByVal model As String) As ProgrammerLink
        Select Case model
            Case "UniPak2" : Return New UniPak2Link()
            Case "UniSite" : Return New UniSiteLink()
            Case "UniSite LPT" : Return New UniSiteLptLink()
        End Select
        Dim other As New OtherModelLink(model)
        other.SelectTM2716()
        Return other
    End Function

    ' Loads 2 KiB into programmer RAM through Load File, and returns them.
    Private Function LoadRam() As Byte()
        Click(f.btnSendFamPin)
        Dim data = Pattern(2048, 7)
        LoadFile(data, "Yes")
        Assert.Equal(Sum16(data), RamSum16())
        Return data
    End Function

    ' Opens View/Edit RAM at its first page.
    Private Function ViewRam() As frmHexEdit
        Click(f.btnViewRAM)
        Return OnUi(Function() Forms.frmHexEdit)
    End Function

    ' The hex table's text of a page: each byte as two hex digits and a space.
    Private Shared Function HexTable(ByVal page As IEnumerable(Of Byte)) As String
        Return String.Concat(page.Select(Function(b) b.ToString("X2") & " "))
    End Function

    <Theory>
    <InlineData("UniPak2")>
    <InlineData("UniSite")>
    <InlineData("UniSite LPT")>
    <InlineData("Stag3000")>
    <InlineData("Minato1866")>
    <InlineData("Minato1890A")>
    <InlineData("Digelec804-5")>
    <InlineData("LogDev-XPRO1_UM1")>
    Public Sub ViewEditRamReadsAPageAndSavesAByte(ByVal model As String)
        Try
            Using Link(model)
                Dim data = LoadRam()
                ' Two inputs: a byte of the first page, and one of the second (start address 100).
                For Each at In {5, &H123}
                    Dim hx = ViewRam()
                    If at > &HFF Then Click(hx.btnNext)
                    Dim page = data.Skip(at And &HF00).Take(256)
                    Assert.Equal(HexTable(page), OnUi(Function() hx.rtbHexTbl.Text))
                    data(at) = CByte(255 - data(at))
                    OnUi(Sub()
                             hx.rtbHexTbl.SelectionStart = (at And &HFF) * 3
                             hx.rtbHexTbl.SelectionLength = 2
                             hx.rtbHexTbl.SelectedText = data(at).ToString("X2")
                         End Sub)
                    ' First asks before it drops the edit; No keeps the page.
                    If at > &HFF Then Assert.Single(Click(hx.btnFirst, "No"))
                    Click(hx.btnSave)
                    OnUi(Sub() hx.Close())
                    Assert.Equal(Sum16(data), RamSum16())
                Next
            End Using
        Finally
            ' The Minato save leaves the page address as the converters' start address.
            OnUi(Sub() Forms.frmXlateFormat.txtStartAddr.Text = "0")
        End Try
    End Sub

    ' Typing over a byte replaces its two digits, and the caret then steps over the space to the
    ' next byte, also from the end of a row to the next row; Save Block writes just those bytes.
    ' Each ASCII row stays one line, and the address and ASCII boxes stay beside the hex rows.
    <Fact>
    Public Sub TypingOverBytesOfARowChangesJustThoseBytes()
        Using New UniPak2Link()
            Dim data = LoadRam()
            Dim hx = ViewRam()
            ' The table opens 16 bytes (48 characters) a row.
            Assert.Equal(1, OnUi(Function() hx.rtbHexTbl.GetLineFromCharIndex(48)))
            OnUi(Sub()
                     hx.rtbHexTbl.Focus()
                     ' The start, the middle and the end of row 0, then on into row 1.
                     For Each typed In {"0:AA55", "7:0E", "15:C33"}
                         hx.rtbHexTbl.SelectionStart = CInt(typed.Split(":"c)(0)) * 3
                         For Each key In typed.Split(":"c)(1)
                             Type(hx.rtbHexTbl, key)
                         Next
                     Next
                 End Sub)
            data(0) = &HAA : data(1) = &H55 : data(7) = &HE : data(15) = &HC3 : data(16) = CByte(&H30 Or (data(16) And &HF))
            Assert.Equal(HexTable(data.Take(256)), OnUi(Function() hx.rtbHexTbl.Text))
            Assert.Equal(15, OnUi(Function() hx.rtbTextTbl.GetLineFromCharIndex(hx.rtbTextTbl.TextLength)))
            ' Row 0 stands at the top of all three boxes.
            Assert.Equal({0, 0, 0}, OnUi(Function() {hx.rtbHexTbl, hx.rtbAddr, hx.rtbTextTbl}.Select(Function(b) b.GetLineFromCharIndex(b.GetCharIndexFromPosition(Drawing.Point.Empty))).ToArray()))
            Click(hx.btnSave)
            OnUi(Sub() hx.Close())
            Assert.Equal(Sum16(data), RamSum16())
        End Using
    End Sub

    ' Each row of the ASCII box is copied beside its address.
    <Fact>
    Public Sub CopyAsciiGivesEachRowBesideItsAddress()
        Using New UniPak2Link()
            LoadRam()
            Dim hx = ViewRam()
            Click(hx.btnCopyASCII)
            Dim rows = OnUi(Function() Enumerable.Range(0, 16).Select(Function(r) hx.rtbAddr.Lines(r) & vbTab & hx.rtbTextTbl.Lines(r)).ToArray())
            Assert.All(rows, Sub(r) Assert.Equal(23, r.Length))
            Assert.Equal(String.Join(vbCrLf, rows), OnUi(Function() Clipboard.GetText()))
            OnUi(Sub() hx.Close())
        End Using
    End Sub

    ' A hex selection across a row, then Select All, is highlighted in the ASCII box and counted.
    <Fact>
    Public Sub SelectedBytesAreHighlightedAsAsciiAndCounted()
        Using New UniPak2Link()
            LoadRam()
            Dim hx = ViewRam()
            Dim ascii = OnUi(Function() String.Concat(hx.rtbTextTbl.Lines))
            ' The mouse drags from the first digit of byte 7A to the end of byte 85, then from byte 7C
            ' to the first digit of byte 87 alone, which leaves that byte out.
            For Each drag In {(first:=&H7A, last:=&H85 * 3 + 2, n:=12), (first:=&H7C, last:=&H87 * 3 + 1, n:=11)}
                OnUi(Sub()
                         Dim r = hx.rtbHexTbl
                         For Each m In {&H201, &H200, &H202}
                             Dim p = r.GetPositionFromCharIndex(If(m = &H201, drag.first * 3, drag.last))
                             Dim msg = Message.Create(r.Handle, m, New IntPtr(If(m = &H202, 0, 1)), New IntPtr(p.X + If(m = &H201, 1, 0) + (p.Y + 5) * 65536))
                             r.GetType().GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(r, {msg})
                         Next
                     End Sub)
                Assert.Equal(ascii.Substring(drag.first, drag.n), OnUi(Function() hx.rtbTextTbl.SelectedText.Replace(vbLf, "")))
                Assert.Equal(CStr(drag.n), OnUi(Function() hx.txtByteSel.Text))
            Next
            ' Select All, from the menu and with Ctrl+A (Mono's box runs the KeyDown handler, then
            ' selects all), leaves the hex box at its end, and the address and ASCII boxes beside it.
            Dim topRow = Function(r As RichTextBox) r.GetLineFromCharIndex(r.GetCharIndexFromPosition(New Drawing.Point(0, r.Font.Height \ 2)))
            For Each byKeys In {False, True}
                OnUi(Sub()
                         hx.rtbHexTbl.Select(0, 0)
                         If byKeys Then Raise(hx.rtbHexTbl, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.A)) : hx.rtbHexTbl.SelectAll() Else hx.SelectAllToolStripMenuItem.PerformClick()
                     End Sub)
                Assert.Equal(ascii, OnUi(Function() hx.rtbTextTbl.SelectedText.Replace(vbLf, "")))
                Assert.Equal("256", OnUi(Function() hx.txtByteSel.Text))
                Dim tops = OnUi(Function() {hx.rtbHexTbl, hx.rtbAddr, hx.rtbTextTbl}.Select(Function(r) topRow(r)).ToArray())
                Assert.Equal({tops(0), tops(0)}, tops.Skip(1))
            Next
            OnUi(Sub() hx.Close())
        End Using
    End Sub

    ' Copy then Paste, from the Edit menu and with Ctrl-C then Ctrl-V, of 12 bytes across a row or
    ' onto 12 bytes across a row, from the menu of 6 bytes from 2 bytes before a row end on, and with
    ' the keys of 3 bytes from the last byte of a row on, overwrite just the bytes pasted on: each
    ' hex row keeps its 16 bytes.
    <Fact>
    Public Sub CopyAndPasteAcrossRowsOverwriteJustThoseBytes()
        Using New UniPak2Link()
            Dim data = LoadRam()
            Dim hx = ViewRam()
            ' From " 7A .. 85 " (the spaces either side too), "72 .. 7D" and "2D .. 32 ", pasted at byte
            ' 20, on "9A .. A5" and at byte 5E; by the keys from "7A .. 85" and "72 .. 7D", on byte 20
            ' and on "9A .. A5 " less its last digit.
            For Each op In {(keys:=False, at:=&H7A, lead:=-1, n:=37, dest:=&H20, dn:=0), (keys:=False, at:=&H72, lead:=0, n:=35, dest:=&H9A, dn:=35),
                            (keys:=False, at:=&H2D, lead:=0, n:=18, dest:=&H5E, dn:=0),
                            (keys:=True, at:=&H7A, lead:=0, n:=35, dest:=&H20, dn:=0), (keys:=True, at:=&H72, lead:=0, n:=35, dest:=&H9A, dn:=34),
                            (keys:=True, at:=&H90, lead:=0, n:=8, dest:=&HAF, dn:=0)}
                For Each copying In {True, False}
                    OnUi(Sub()
                             hx.rtbHexTbl.Focus()
                             If copying Then hx.rtbHexTbl.Select(op.at * 3 + op.lead, op.n) Else hx.rtbHexTbl.Select(op.dest * 3, op.dn)
                         End Sub)
                    If op.keys Then
                        ' Mono's box runs the KeyDown handler, then, unless it handled the key, copies or
                        ' pastes itself.
                        OnUi(Sub()
                                 Dim key As New KeyEventArgs(Keys.Control Or If(copying, Keys.C, Keys.V))
                                 Raise(hx.rtbHexTbl, "OnKeyDown", key)
                                 If key.Handled Then Return
                                 If copying Then hx.rtbHexTbl.Copy() Else hx.rtbHexTbl.Paste()
                             End Sub)
                    Else
                        Answering({}, Sub() Call If(copying, hx.CopyToolStripMenuItem, hx.PasteToolStripMenuItem).PerformClick())
                    End If
                Next
                Array.Copy(data, op.at, data, op.dest, (op.n + 1) \ 3)
                Assert.Equal(HexTable(data.Take(256)), OnUi(Function() hx.rtbHexTbl.Text))
            Next
            Answering({"Yes"}, Sub() hx.Close())
        End Using
    End Sub

    ' Invert and Fill Byte on bytes across two rows change just those bytes: each hex row keeps its
    ' 16 bytes, and Save Block then Create File give them.
    <Fact>
    Public Sub InvertAndFillAcrossRowsChangeJustThoseBytes()
        Using New UniPak2Link()
            Dim data = LoadRam()
            Dim hx = ViewRam()
            For Each op In {(rb:=hx.rbInvert, at:=&H7A, n:=12), (rb:=hx.rbFillByte, at:=&H3E, n:=4)}
                OnUi(Sub()
                         op.rb.Checked = True
                         hx.txtFill.Text = "00"
                         hx.rtbHexTbl.Select(op.at * 3, op.n * 3 - 1)
                     End Sub)
                Click(hx.btnExecute)
                For i = op.at To op.at + op.n - 1
                    data(i) = If(op.rb Is hx.rbInvert, CByte(255 - data(i)), CByte(0))
                Next
            Next
            Assert.Equal(HexTable(data.Take(256)), OnUi(Function() hx.rtbHexTbl.Text))
            Click(hx.btnSave)
            OnUi(Sub() hx.Close())
            Dim name = Path.Combine(SettingsDir, "created" & Guid.NewGuid().ToString("N") & ".bin")
            ' The main menu still shows the sum of the RAM as loaded, so Create File cautions first.
            Click(f.btnCreateFile, "OK", "OK:U1", "Save:" & name)
            Assert.Equal(data, File.ReadAllBytes(name))
        End Using
    End Sub

    <Fact>
    Public Sub LoadingWithTheEditorOpenOffersTheReload()
        Using Link("UniPak2")
            Click(f.btnSendFamPin)
            Click(f.btnViewRAM)
            Assert.Contains("RAM data has likely changed!", LoadFile(Pattern(2048, 1), "No").Last())
            OnUi(Sub() Forms.frmHexEdit.Close())
        End Using
    End Sub

    <Fact>
    Public Sub CreateFileAfterTheEditorProposesTheBlocksSum()
        Using New UniPak2Link()
            Dim data = LoadRam()
            Click(f.btnViewRAM)
            OnUi(Sub() Forms.frmHexEdit.Close())
            Dim name = Path.Combine(SettingsDir, "created" & Guid.NewGuid().ToString("N") & ".bin")
            Dim shown = Click(f.btnCreateFile, "OK:U1", "Save:" & name)
            Assert.Contains("_" & Sum16(data) & "_", shown.Last())
            Assert.Equal(2, shown.Count)
        End Using
    End Sub

    ' The binary dump is the master's data; a text dump ends with its text.
    <Theory>
    <InlineData("rbAbsBin")>
    <InlineData("rbIntel")>
    Public Sub EH4ADumpsItsRamToAFile(ByVal format As String)
        Dim master = Enumerable.Range(0, 2048).Select(Function(i) CByte((i * 3) Mod 251)).ToArray()
        ProgrammerLink.With4A(master, Sub(eh)
                                          OnUi(Sub() CType(eh.Controls.Find(format, True)(0), RadioButton).Checked = True)
                                          Click(eh.btnRemote)
                                          Click(eh.btnLoad)
                                          Dim name = Path.Combine(SettingsDir, "dump4a" & format & ".dat")
                                          Click(eh.BtnDump, "Save:" & name)
                                          If format = "rbAbsBin" Then Assert.Equal(master, File.ReadAllBytes(name)) Else Assert.DoesNotContain(CByte(0), File.ReadAllBytes(name))
                                      End Sub)
    End Sub

    <Fact>
    Public Sub EH4ADumpCancelledLeavesTheLastDump()
        Dim master = Enumerable.Range(0, 2048).Select(Function(i) CByte((i * 3) Mod 251)).ToArray()
        ProgrammerLink.With4A(master, Sub(eh)
                                          OnUi(Sub() eh.rbAbsBin.Checked = True)
                                          Click(eh.btnRemote)
                                          Click(eh.btnLoad)
                                          Dim name = Path.Combine(SettingsDir, "dump4acancel.bin")
                                          Click(eh.BtnDump, "Save:" & name)
                                          OnUi(Sub() eh.rbIntel.Checked = True)
                                          Click(eh.BtnDump, "Cancel")
                                          Assert.Equal(master, File.ReadAllBytes(name))
                                      End Sub)
    End Sub
End Class
