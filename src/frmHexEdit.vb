Imports System.Text

Partial Public Class frmHexEdit
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtByteSel As System.Windows.Forms.TextBox
    Friend WithEvents rbDel As System.Windows.Forms.RadioButton
    Friend WithEvents rbIns As System.Windows.Forms.RadioButton
    Friend WithEvents txtCRC32 As System.Windows.Forms.TextBox
    Friend WithEvents EnterASCIIStringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    '*****************************************************************************
    '   Determine the proper width of the Hex Table.
    '   Make sure there are no characters on line 2; shrink one space at a time.
    '    The width would only need to be set once, then saved for many modes,
    '     unless a scroll to another bank is possible and necessary, for
    '      example a 69C2xx.
    '*****************************************************************************
    Private Sub AdjustHexTableWidth()
AAA:
        Dim intLine As Integer = rtbHexTbl.GetLineFromCharIndex(48)
        If intLine = 0 Then
            rtbHexTbl.Width = rtbHexTbl.Width - 5
            txtHexTblWidth.Text = rtbHexTbl.Width
            GoTo AAA
        Else
            intLine = rtbHexTbl.GetLineFromCharIndex(47)
            If intLine = 1 Then
                rtbHexTbl.Width = rtbHexTbl.Width + 5
                txtHexTblWidth.Text = rtbHexTbl.Width
                GoTo AAA
            End If
        End If
        ' Saved so the next load starts from this width, which keeps this loop short.
        intHexTblWidth = txtHexTblWidth.Text
    End Sub
    '-----------------------------------------------------------------------------
    'Form_Load
    '-----------------------------------------------------------------------------
    Private Sub frmHexEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If PreConnectionTests() = False Then
            Exit Sub
        End If
        'modificatie pentru a se putea deschide fereastra atunci cand RAM-ul programatorului pl2260b era corupt-------
        frmMainMenu.btnGetSettings.Enabled = False
        intDevBlockSize = Convert.ToInt32(frmMainMenu.txtBlockSize.Text, 16)
        Dim response As MsgBoxResult
        If (frmMainMenu.numSetSize.Text <> "1") Then
            response = MsgBox("Extend viewable RAM according to set size of " & frmMainMenu.numSetSize.Text & " ?", QuestionYN, "VIEW SET SIZE")
            If (response = MsgBoxResult.Yes) Then
                intDevBlockSize = intDevBlockSize * Convert.ToInt32(frmMainMenu.numSetSize.Text)
            End If
        End If
        'Changes for Ford Prod daughterboard
        If (bFORD_Device = True) Then
            ' The Ford view runs from 0 to the end of its RAM window. For example, a start of
            ' "1000" and a size of "800" give 0x1800 bytes, with a last address of 17FF.
            intDevBlockSize = Convert.ToInt32(strFordBlkSize, 16) + Convert.ToInt32(strFordRAMStart, 16)
            txtJumpAddr.Text = strFordRAMStart
        End If
        strBlockSizeDefault = "100"
        If frmMainMenu.rb512.Checked = True Then
            strBlockSizeDefault = "200"
        End If
        If frmMainMenu.rb1024.Checked = True Then
            strBlockSizeDefault = "400"
        End If
        If frmMainMenu.rb2048.Checked = True Then
            strBlockSizeDefault = "8000"
        End If
        ' The default page never exceeds the whole device.
        If Convert.ToInt32(strBlockSizeDefault, 16) > intDevBlockSize Then
            strBlockSizeDefault = Hex$(intDevBlockSize)
        End If
        'Adjust for 32 and 16 bit words
        If (intWordSize > 8) Then
            ' The word size is in bits. For example, 0x800 sixteen-bit words take 0x1000 bytes.
            intDevBlockSize *= (intWordSize \ 8)
        End If
        If intDevBlockSize < Convert.ToInt32(strBlockSizeDefault, 16) Then
            strBlockSizeDefault = strDevBlockSize
        End If
        strBlockSize = strBlockSizeDefault
        intBlockSizeDefault = Convert.ToInt32(strBlockSizeDefault, 16)
        strlastBlockSize = strBlockSizeDefault
        intLastBlockSize = intBlockSizeDefault
        ' The last address is zero-based, so 0x800 bytes end at 7FF.
        txtLastAddr.Text = Hex$(intDevBlockSize - 1)

        bBeep = False
        ' These models get an audible cue after each page load.
        If strModel = "UniPak" Or strModel = "UniPak2" Or strModel = "UniPak2B" Or strModel = "MOSPak" Or strModel = "LogicPak" Or strModel = "1Pak" Or bUniFamily = True Or strModel = "Model 60" Or strModel = "Series 22" Or strModel = "Stag3000" Or strModel = "Series 22A+FORD" Or strModel = "Minato1866" Or strModel = "Minato1890A" Or strModel = "Digelec804-5" Or InStr(strModel, "XPRO1") <> 0 Then
            bBeep = True
        End If

        bFirstEnabled = False
        bNextEnabled = True
        bBackEnabled = False
        bLastEnabled = True
        bExitEnabled = True
        bCopyHexEnabled = True
        bCopyASCIIEnabled = True
        lbl4BitWarning.Visible = False
        bJumpEnabled = True

        ' The saved width is restored first, so the adjustment starts near the final value.
        rtbHexTbl.Width = intHexTblWidth
        txtHexTblWidth.Text = intHexTblWidth

        If intWordSize = 4 Then lbl4BitWarning.Visible = True
        If InStr(strModel, "XPRO1") <> 0 Then
            lbl4BitWarning.Visible = True
            lbl4BitWarning.Text = "NOTE: Will not display" & vbNewLine & "correct RAM past FFFF!"
        End If

        ' The width adjustment measures character positions, so it must run after the tables are
        ' filled.
        frmMainMenu.WaitMsg("On")
        GetDataBlock()
        If bytes Is Nothing Then frmMainMenu.WaitMsg("Off") : Exit Sub
        Populate_Tables()
        AdjustHexTableWidth()
        frmMainMenu.WaitMsg("Off")
        rtbTextTbl.SelectAll()
        rtbTextTbl.DeselectAll()
        ' Selecting all scrolled the ASCII box to its end, so it is brought back beside the hex rows.
        Call rtbHexTbl_VScroll(Nothing, Nothing)
        If bError = False Then Exit Sub
    End Sub
    Private Sub rtbHexTbl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtbHexTbl.KeyDown
        'If the selection start < *Size of Ram (*2) and Right arrow key is pressed, skip a space.
        If rtbHexTbl.SelectionStart < Len(rtbHexTbl.Text) - 2 And (e.KeyCode = Keys.Right Or e.KeyCode = Keys.Space Or e.KeyCode = Keys.Enter) Then
            Dim strChar As String = rtbHexTbl.Text.Substring(rtbHexTbl.SelectionStart + 1, 1)
            If e.KeyCode = Keys.Space Or e.KeyCode = Keys.Enter Then
                rtbHexTbl.SelectionStart = rtbHexTbl.SelectionStart + 1
            End If
            If strChar = " " Then
                rtbHexTbl.SelectionStart = rtbHexTbl.SelectionStart + 1
            End If
        End If
        'If selection start > 2 and Left arrow key is pressed, skip a space.
        If rtbHexTbl.SelectionStart > 2 And e.KeyCode = Keys.Left Then
            Dim strChar As String = rtbHexTbl.Text.Substring(rtbHexTbl.SelectionStart - 1, 1)
            If strChar = " " Then
                rtbHexTbl.SelectionStart = rtbHexTbl.SelectionStart - 1
            End If
        End If
        'Capture Backspace key. First, see if the cursor is after a space.
        If e.KeyCode = Keys.Back Then
            If rtbHexTbl.SelectionStart > 0 Then
                Dim strChar As String = rtbHexTbl.Text.Substring(rtbHexTbl.SelectionStart - 1, 1)
                If strChar = " " Then
                    rtbHexTbl.SelectionStart = rtbHexTbl.SelectionStart - 2
                Else
                    rtbHexTbl.SelectionStart = rtbHexTbl.SelectionStart - 1
                End If
            End If
            ' Backspace never deletes. It only moves the caret back one digit, or two when it must
            ' hop over the separating space.
            e.Handled = True
        End If
        'Capture Enter, Delete, Insert keys
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Insert Then
            ' Delete, Enter and Insert would change the text length or layout, which would
            ' misalign every following byte.
            e.Handled = True
        End If
        If e.KeyCode = Keys.C And e.Modifiers = Keys.Control Then
            intCopySelLen = Len(rtbHexTbl.SelectedText)
        End If
        If e.KeyCode = Keys.V And e.Modifiers = Keys.Control Then
            intPasteSelLen = Len(rtbHexTbl.SelectedText)
            'If pasted data length not the same as copied data length, correct to selected data length
            If (intPasteSelLen <> intCopySelLen) Then
                ' Paste overwrites exactly the span last copied with Ctrl-C. This keeps the hex
                ' text length, and so each byte's position, unchanged.
                rtbHexTbl.SelectionLength = intCopySelLen
            End If
            ' Mono pastes the rich text of a copy that runs over a row end at the wrong place; its
            ' plain text pastes in place.
            rtbHexTbl.Paste(DataFormats.GetFormat(DataFormats.Text)) : e.Handled = True
            btnRestore.Enabled = True
        End If
        'Disallow utilization of Ctrl-X Cut operation
        If e.KeyCode = Keys.X And e.Modifiers = Keys.Control Then
            MsgBox("Ctrl-X cut operation not allowed.", CriticalOKOnly, "Cut Operation Not Allowed")
            e.Handled = True
        End If
        'Ctr-A to select all text. RichTextBox does this by default.
    End Sub
    Private Sub rtbHexTbl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rtbHexTbl.KeyPress
        Dim strChar As String = ""

        ' With the caret at the end there is no digit to overwrite, so the key is dropped.
        If rtbHexTbl.SelectionStart + 1 > Len(rtbHexTbl.Text) Then
            e.Handled = True
        Else
            strChar = rtbHexTbl.Text.Substring(rtbHexTbl.SelectionStart, 1)
            ' '0' - '9', 'A' - 'F' or 'a' - 'f', AND not on a space
            If ((Asc(e.KeyChar) >= Asc("0") And Asc(e.KeyChar) <= Asc("9")) Or (Asc(e.KeyChar) >= Asc("A") And Asc(e.KeyChar) <= Asc("F")) Or (Asc(e.KeyChar) >= Asc("a") And Asc(e.KeyChar) <= Asc("f"))) And strChar <> " " Then
                'Lower case to upper case conversion
                If Asc(e.KeyChar) > 96 Then e.KeyChar = UCase(e.KeyChar)
                ' Overwrite mode: the digit under the caret is removed and the typed key is then
                ' inserted in its place. The flag stops TextChanged from parsing while the text is
                ' one character short.
                bHexTblCharDeletion = True
                With rtbHexTbl
                    .SelectionLength = 1
                    .SelectionColor = Color.Red
                    .SelectedText = ""
                    .Focus()
                End With
                bHexTblCharDeletion = False
                e.Handled = False
                btnRestore.Enabled = True
            Else
                ' Anything other than a hex digit, or any key typed on a space, is rejected, and
                ' the text is left unchanged.
                Beep2()
                e.Handled = True
            End If
            ' If cursor is on a space, reset to the right of the space, once the typed key is in.
            strChar = rtbHexTbl.Text.Substring(rtbHexTbl.SelectionStart, 1)
            If rtbHexTbl.SelectionStart + 1 > Len(rtbHexTbl.Text) Then
                Exit Sub
            End If
            If strChar = " " Then
                rtbHexTbl.BeginInvoke(New MethodInvoker(Sub() rtbHexTbl.SelectionStart += 1))
            End If
        End If
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Reloading must not be treated as a user edit in TextChanged.
        bFormLoaded = False
        GetDataBlock()
        Populate_Tables()
    End Sub
    Private Sub Populate_ASCIITable(ByVal Scrnbytes() As Byte, ByVal intBlock As Integer)
        Dim intStrLen As Integer
        Dim strASCIITable As String = ""
        ' Capacity is one character per byte plus two per 16 bytes, room for each row's Lf. For
        ' example, 256 bytes gives 255 + 31.
        intStrLen = intBlock + intBlock \ 8
        Dim sbFill As StringBuilder = New StringBuilder("", intStrLen)
        Dim intCnt As Integer
        Try
            With rtbTextTbl
                ' intBlock is the last index, not a count, so this loop is inclusive.
                For intCnt = 0 To intBlock
                    Select Case Scrnbytes(intCnt)
                        ' Control codes and a few unprintable values show as "." so that each row
                        ' keeps 16 visible characters.
                        Case 0 To 1, 9, 10 To 13, 28 To 31
                            sbFill = sbFill.Append(".")
                        Case 127
                            sbFill = sbFill.Append(".")
                        Case 129, 143, 144, 160
                            sbFill = sbFill.Append(".")
                        Case 173
                            sbFill = sbFill.Append("-")
                        Case Else
                            sbFill = sbFill.Append(Chr(Scrnbytes(intCnt)))
                    End Select
                    If intCnt > 0 Then
                        If (intCnt + 1) Mod 16 = 0 Then
                            sbFill = sbFill.Append(vbLf)
                        End If
                    End If
                Next
                strASCIITable = sbFill.ToString
                ' Drops the final character, which for whole 16-byte rows is the Lf of the last
                ' line break.
                strASCIITable = Mid$(strASCIITable, 1, Len(strASCIITable) - 1)
                .Text = strASCIITable
                ' The new text is selected whole from its start before it is centred, since the
                ' selection left from the old text may name lines that no longer exist.
                .Select(0, .TextLength)
                .SelectionAlignment = HorizontalAlignment.Center
                .DeselectAll()
            End With
        Catch ex As Exception
            MsgBox("Error occurred attemtping to populate the ASCII Table!" & vbNewLine & ex.Message & vbNewLine & "Will abort.", CriticalOKOnly, "ASCII Table Error")
            bError = True
            Call frmHexEdit_Closing(Nothing, Nothing)
        End Try
        ' Replacing the text resets the scroll position, so the columns are realigned to the hex
        ' box.
        Call rtbHexTbl_VScroll(Nothing, Nothing)
        bRestore = False
        bChangePage = False
    End Sub
    Private Sub Get_Sumcheck(ByVal sdata() As Byte)
        txtSmChk.Text = Sumcheck(bytes)
        ' The CRC is kept to 8 hex digits and zero-padded. For example, 0x1A2B becomes
        ' "0x00001A2B".
        txtCRC32.Text = Strings.Right(Hex$(Crc32B.ComputeChecksum(sdata)), 8)
        If Len(txtCRC32.Text) < 8 Then
            txtCRC32.Text = txtCRC32.Text.PadLeft(8, "0"c)
        End If
        txtCRC32.Text = "0x" & txtCRC32.Text
    End Sub
    Private Function StringBuilderTest() As String
        ' Three characters per byte. For example, 0x0A becomes "0A ", and the text ends with a
        ' space.
        Dim sb As StringBuilder = New StringBuilder("", 3 * intBlockSize)   'Max string buildup size for 1 block of RAM
        Dim intCnt As Integer = 0
        Dim bIn As Integer = 0
        For intCnt = 0 To intBlockSize - 1
            bIn = bytes(intCnt)
            sb.Append((bIn.ToString("X2") & " "))
        Next
        StringBuilderTest = sb.ToString
    End Function
    Private Sub Populate_Tables()
        ' When the flag is set, this call is consumed without rebuilding the tables, and the flag
        ' is cleared.
        If bSrchNon00FF = True Then
            bSrchNon00FF = False
        Else
            Dim intLines As Integer = 0
            Dim strSum As String = ""
            ' Initalize hex table
            rtbHexTbl.Text = ""
            Dim strHexTable As String = ""
            bError = False
            Try
                strHexTable = StringBuilderTest()
                rtbHexTbl.Text = strHexTable
            Catch ex As Exception
                MsgBox("Error occurred attempting to populate the Hex Table!" & vbNewLine & ex.Message & vbNewLine & "Try different block, then back to desired one.", CriticalOKOnly, "Hex Table Error")
                bError = True
                Call frmHexEdit_Closing(Nothing, Nothing)
            End Try
            Call Get_Sumcheck(bytes)
            strbytesOriginal = rtbHexTbl.Text
            ' Initialize address table
            Try
                Dim newaddr As Integer = 0
                Dim sbFill As StringBuilder = New StringBuilder()
                newaddr = intStartAddr
                Dim strAddress As String = newaddr.ToString("X6")
                sbFill = sbFill.Append(strAddress)

                ' At 48 characters per row, 256 bytes give 768 characters, which is 16 rows.
                ' Ceiling counts a partial last row.
                intLines = Math.Ceiling(Len(rtbHexTbl.Text) / 48)

                For counter As Integer = 1 To intLines - 1
                    newaddr += 16
                    strAddress = newaddr.ToString("X6")
                    ' Only the first row shows a full address. Later rows end in "x", so 0x000010
                    ' shows as "00001x".
                    strAddress = Mid$(strAddress, 1, 5) & "x"
                    sbFill = sbFill.Append(vbCrLf & strAddress)
                Next
                sbFill = sbFill.Append(vbCrLf)
                rtbAddr.Text = sbFill.ToString
                rtbAddr.SelectAll()
                rtbAddr.SelectionAlignment = HorizontalAlignment.Center
            Catch ex As Exception
                MsgBox("Error occurred attempting to populate the Address Table!" & vbNewLine & "Will abort.", CriticalOKOnly, "Address Table Error")
                frmMainMenu.btnViewRAM.ForeColor = SystemColors.ControlText
                frmMainMenu.btnViewRAM.Text = "View/Edit" & vbNewLine & "RAM"
                Call frmHexEdit_Closing(Nothing, Nothing)
            End Try
            ' Initialize ASCII table
            bFormLoaded = True
            Populate_ASCIITable(bytes, intBlockSize - 1)
            Application.DoEvents()
            ' Restores the normal page size after a shorter final page.
            intBlockSize = intBlockSizeDefault
            rtbHexTbl.Focus()
            rtbHexTbl.SelectionStart = 0
            If bBeep = True Then Beep2()
            ' On the last page, Next and Last are turned off.
            If intStartAddr = intDevBlockSize - intBlockSize Then
                bNextEnabled = False
                bLastEnabled = False
            End If
            SetButtonStates()
            frmMainMenu.btnViewRAM.ForeColor = SystemColors.ControlText
            frmMainMenu.btnViewRAM.Text = "View/Edit" & vbNewLine & "RAM"
        End If
    End Sub
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub
    Private Sub rtbHexTbl_VScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbHexTbl.VScroll
        'Keep the 3 rich text boxes in scrollbar sync
        ' The hex box's top row (the one whose greater part shows) is brought to the top of the
        ' address and ASCII boxes: a caret put at a box's end, then at that row, scrolls the row
        ' up to the top. The ASCII selection, which mirrors the hex selection, is then put back; a
        ' whole one as Select All puts it, with the caret at the end, where Ctrl+A leaves the hex box.
        Dim intRow As Integer = rtbHexTbl.GetLineFromCharIndex(rtbHexTbl.GetCharIndexFromPosition(New Point(0, rtbHexTbl.Font.Height \ 2)))
        Dim intSelStart As Integer = rtbTextTbl.SelectionStart, intSelLength As Integer = Len(rtbTextTbl.SelectedText)
        For Each rtb As RichTextBox In {rtbAddr, rtbTextTbl}
            rtb.Select(rtb.TextLength, 0)
            rtb.Select(rtb.GetFirstCharIndexFromLine(intRow), 0)
        Next
        If intSelLength = rtbTextTbl.TextLength Then rtbTextTbl.SelectAll() Else If intSelLength > 0 Then rtbTextTbl.Select(intSelStart, intSelLength)
    End Sub
    Private Sub rtbHexTbl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbHexTbl.TextChanged
        If bFormLoaded = False Then Exit Sub
        ' Skip parsing during paste, restore, and the overwrite step. Otherwise half-edited text
        ' would be written into bytes.
        If bPaste = True Then Exit Sub
        If bRestore = True Then Exit Sub
        If bHexTblCharDeletion = True Then Exit Sub
        Dim b() As Byte, strCleanHexStr As String
        strCleanHexStr = ""
        strCleanHexStr = rtbHexTbl.Text
        ' With spaces removed, every two characters form one byte. For example, "0A FF " becomes
        ' "0AFF", which gives 0x0A and 0xFF.
        strCleanHexStr = Replace(strCleanHexStr, " ", "")
        ReDim b(3 * (Len(strCleanHexStr) / 2 - 1))
        Dim loop1 As Integer

        'Read the contents of rich textbox without spaces, then assign to 'b' array

        Try
            For loop1 = 1 To Len(strCleanHexStr) / 2
                ' A non-hex pair throws here. The catch leaves bytes, the sums and the ASCII table
                ' unchanged.
                b(loop1 - 1) = CInt("&H" & Mid$(strCleanHexStr, loop1 * 2 - 1, 2))
            Next
        Catch ex As Exception
            Beep2()
            MsgBox("Error converting copy data to Hex Table!" & vbNewLine & "Perhaps copy data contains non-Hexadecimal characters." & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Error Pasting Hex Data")
            Exit Sub
        End Try
        For loop1 = 0 To intBlockSize - 1
            bytes(loop1) = b(loop1)
        Next
        Call Get_Sumcheck(bytes)
        If bRestore = False And bChangePage = False Then Populate_ASCIITable(b, intBlockSize - 1)
        btnRestore.Enabled = True
        ' An enabled Save button is what the close and page-change prompts read as "unsaved
        ' changes".
        btnSave.Enabled = True
    End Sub

    Private Sub frmHexEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim response As MsgBoxResult
        ' After a failed command, the window closes without prompting.
        If strCmdStatus <> "Fail" Then
            If InStr(strModel, "XPRO1") <> 0 Then
                ' XPRO1 models skip the unsaved-changes prompt. A space is sent so the programmer
                ' stops streaming Port A.
                frmMainMenu.Send_CommPort(" ", "short")    'To stop outputing Port A contents to the display.
            Else
                If btnSave.Enabled = True Then
                    If bBeep = True Then Beep2()
                    response = MsgBox("There are unsaved changes!" & vbNewLine & vbNewLine & "Ignore changes and exit now?", QuestionYN, "Changes Not Saved")
                    If response = MsgBoxResult.No Then
                        If e IsNot Nothing Then e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If
        frmMainMenu.btnGetSettings.Enabled = True
        If e IsNot Nothing Then
            Me.Dispose()
        ElseIf Not Me.IsDisposed Then
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Dispose))
        End If
        frmMainMenu.btnViewRAM.Enabled = True
        Me.Cursor = Cursors.Default
        Exit Sub
    End Sub
    '*****************************************************************************
    'This procedure sets command button access status in regards to the data block
    ' selected.
    '*****************************************************************************
    Private Sub SetButtonStates()
        btnFirst.Enabled = bFirstEnabled
        btnNext.Enabled = bNextEnabled
        btnBack.Enabled = bBackEnabled
        btnLast.Enabled = bLastEnabled
        btnSave.Enabled = bSaveEnabled
        txtSelAddr.Text = ""
        txtSelValue.Text = ""
        btnCopyHex.Enabled = bCopyHexEnabled
        btnCopyASCII.Enabled = bCopyASCIIEnabled
        btnGOTO.Enabled = True
    End Sub
    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        If btnSave.Enabled = True Then
            Dim response As MsgBoxResult = MsgBox("There are unsaved changes!" & vbNewLine & vbNewLine & "Proceed to different block without saving", QuestionYN, "Changes Not Saved")
            If response = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Call SetButtonStates()
        ' All navigation is disabled while the block is fetched, so a second click cannot start
        ' another read.
        bFirstEnabled = False
        bNextEnabled = False
        bBackEnabled = False
        bLastEnabled = False
        bExitEnabled = False
        bCopyHexEnabled = False
        bCopyASCIIEnabled = False
        Call SetButtonStates()
        intStartAddr = 0
        If bytes.Length - 1 - intStartAddr < intBlockSizeDefault Then
            'Sets to bytes.length -1 because byte array starts at 0
            intBlockSize = bytes.Length - 1 - intStartAddr
        End If
        'Start re-initialization
        bFirstEnabled = False
        bNextEnabled = True
        bBackEnabled = False
        bLastEnabled = True
        bExitEnabled = True
        bCopyHexEnabled = True
        bCopyASCIIEnabled = True
        btnRestore.Enabled = False
        ' Stops TextChanged from rebuilding the ASCII table while the new page loads.
        bChangePage = True
        ' Setting the new page's text must not be parsed as an edit.
        bFormLoaded = False
        GetDataBlock()
        Populate_Tables()
        If bBeep = True Then Beep2()
    End Sub
End Class
