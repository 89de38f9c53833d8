' Applies byte-level edits to the hex table text and keeps the text table's selection in step with
' the hex table's. btnExecute_Click takes the selection in rtbHexTbl, where each byte is two hex
' digits and a space. It checks the selection against the chosen operation radio button, builds
' new bytes and pastes them over the same span through the clipboard; delete and insert rebuild
' the whole table text instead. The fill and increase/decrease operations save the original bytes
' in the shared UndoArray so that a later run with chkUndoFill checked can write them back. The
' key handlers filter input to hex digits and start Execute or btnGOTO_Click on Enter.
' btnGOTO_Click selects an address in the current block or moves to another block through
' btnNext_Click.
Partial Class frmHexEdit
    Inherits System.Windows.Forms.Form

    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        Dim bytes() As Byte, byteindexoffset As Double, bytescopied As Integer = 0, blnUndoFill As Boolean
        Dim bytedeltaA As Integer, bytedeltaB As Byte, bytedeltaResult As Integer, bytefillvalue As Integer = 0, bytebufferhex As Byte
        Dim longUpperLimitBytes As Integer, blnLFatBeginning As Boolean, blnLFatEnd As Boolean
        Dim longStartSelPLaceHolder As Integer, longSelLenPLaceHolder As Integer
        Dim strBytes As String = ""
        Dim strClipboardPreSave As String = ""
        Dim strUndoend As String = ""

        strBytes = rtbHexTbl.SelectedText

        blnLFatBeginning = False
        blnLFatEnd = False
        blnUndoFill = False

        ' The selection is captured before any edit, because the paste or text rewrite below moves
        ' it; the end of the method reselects and recolours this span.
        longStartSelPLaceHolder = rtbHexTbl.SelectionStart
        longSelLenPLaceHolder = Len(rtbHexTbl.SelectedText)

        'Check for proper setups before executing
        If rbInvert.Checked = False And rbReverse.Checked = False And rbSWBytes.Checked = False And rbSWNibbles.Checked = False And rbIncrease.Checked = False And rbDecrease.Checked = False And rbFillByte.Checked = False And rbFillLo.Checked = False And rbFillHi.Checked = False And rbDel.Checked = False And rbIns.Checked = False Then
            MsgBox("Must check type of operation!", CriticalOKOnly, "No Operation Type Selected")
            Exit Sub
        End If

        ' Fill-high and fill-low replace a single nibble, so they need exactly one hex digit;
        ' fill-byte has no length check here.
        If (rbFillHi.Checked = True Or rbFillLo.Checked = True) And Len(txtFill.Text) <> 1 Then
            MsgBox("Fill hex value must be single hex character!", CriticalOKOnly, "Incorrect Fill Value")
            Exit Sub
        End If

        'Make sure there is data in the hex table to process
        If rtbHexTbl.SelectedText = "" Then
            Beep2()
            MsgBox("Must make a selection of byte(s) in hex Table!", CriticalOKOnly, "No Data Selected")
            Exit Sub
        End If

        strBytes = rtbHexTbl.SelectedText
        'Preparing Line feed placeholder if necessary
        If Mid(strBytes, 1, 1) = " " Then
            blnLFatBeginning = True
        End If
        ' These flags record whether the selection began or ended on a separator space, so the
        ' rebuilt text can be given the same layout before it is pasted back.
        If Mid(strBytes, Len(strBytes), 1) = " " Then
            blnLFatEnd = True
        End If

        'Remove line feeds from selected text
        strBytes = strBytes.Replace(" ", "")
        ' An odd count such as "1A2" (from "1A 2") passes this check, but the byte count below
        ' uses integer division, so the trailing half byte is never processed.
        If Len(strBytes) < 2 Then
            Beep2()
            MsgBox("Must select at least one complete byte!", CriticalOKOnly, "Incomplete Data Selected")
            Exit Sub
        End If
        If rbSWBytes.Checked = True Then
            ' Swapping works on byte pairs, so the digit count must be a multiple of 4: "1A2B"
            ' passes, "1A2B3C" is rejected.
            If Len(strBytes) Mod 4 <> 0 Then
                Beep2()
                MsgBox("Must select even number of bytes!", CriticalOKOnly, "Incomplete Data Selected")
                Exit Sub
            End If
        End If
        If rbReverse.Checked = True Then
            If Len(strBytes) < 4 Then
                Beep2()
                MsgBox("Must select at least two complete bytes!", CriticalOKOnly, "Incomplete Data Selected")
                Exit Sub
            End If

        End If
        If rbIncrease.Checked = True Or rbDecrease.Checked = True Then
            If txtIncDec.Text = "" Then
                Beep2()
                MsgBox("Must enter a value in Hex field!", CriticalOKOnly, "No Offset Entered")
                Exit Sub
            End If

        End If

        If rbFillHi.Checked = True Or rbFillLo.Checked = True Or rbFillByte.Checked = True Then
            If txtFill.Text = "" Then
                Beep2()
                MsgBox("Must enter a value in Hex field!", CriticalOKOnly, "No Offset Entered")
                Exit Sub
            End If

        End If


        ' This is the last byte index: 6 hex digits give (6 \ 2) - 1 = 2, so bytes holds indices 0
        ' to 2. ReDim Preserve keeps earlier UndoArray contents, so an undo run over the same
        ' selection length still finds the saved originals.
        longUpperLimitBytes = (Len(strBytes) \ 2) - 1
        ReDim bytes(longUpperLimitBytes)
        ReDim Preserve UndoArray(longUpperLimitBytes)

        Me.Cursor = Cursors.WaitCursor
        bytedeltaResult = 0
        bytefillvalue = 0   'fix ambiguious vars
        ' Delete and insert work on the whole table text, not on the pasted selection, and they do
        ' not fill UndoArray, so undo is switched off for them.
        If rbDel.Checked = True Or rbIns.Checked = True Then
            strBytes = Me.rtbHexTbl.Text
            'omit preceding and following spaces if present for sake of formatting
            If Mid(rtbHexTbl.Text, longStartSelPLaceHolder + 1, 1) = " " Then
                longStartSelPLaceHolder = longStartSelPLaceHolder + 1
                longSelLenPLaceHolder = longSelLenPLaceHolder - 1
            End If
            ' This reads the last selected character; if it is not a space the length grows by one
            ' to take in the trailing separator, e.g. "1A 2B" (5 characters) becomes 6, one "XX "
            ' per byte.
            If Mid(rtbHexTbl.Text, longStartSelPLaceHolder + longSelLenPLaceHolder, 1) <> " " Then
                longSelLenPLaceHolder = longSelLenPLaceHolder + 1
            End If
            chkUndoFill.Enabled = False
            chkUndoFill.Checked = False
        End If

        If rbDel.Checked = True Then
            If longStartSelPLaceHolder = 0 Then
                ' The text before and after the removed span is kept, and one "FF " per removed
                ' byte is appended at the end, so the table keeps its length.
                strUndoend = Mid(rtbHexTbl.Text, longStartSelPLaceHolder + longSelLenPLaceHolder + 1, Len(rtbHexTbl.Text) - longSelLenPLaceHolder)
            Else
                strUndoend = Mid(rtbHexTbl.Text, 1, longStartSelPLaceHolder - 1)
                strUndoend = strUndoend & Mid(rtbHexTbl.Text, longStartSelPLaceHolder + longSelLenPLaceHolder, Len(rtbHexTbl.Text) - longSelLenPLaceHolder)
            End If

            Dim bytedeltasb As System.Text.StringBuilder = New System.Text.StringBuilder
            Dim byteindex As Double
            ' The bound is a floating-point division; a span of 6 characters runs the loop twice.
            For byteindex = 1 To longSelLenPLaceHolder / 3
                bytedeltasb = bytedeltasb.Append("FF ")
            Next
            strUndoend = strUndoend & bytedeltasb.ToString
            rtbHexTbl.Text = strUndoend
        ElseIf rbIns.Checked = True Then
            If longStartSelPLaceHolder = 0 Then
                ' "00 " is written once per selected byte at the insertion point, and the rest of
                ' strbytesOriginal follows it.
                For byteindexOffset = 1 To longSelLenPLaceHolder / 3
                    strUndoend = strUndoend & "00 "
                Next
                strUndoend = strUndoend & strbytesOriginal
            Else
                strUndoend = Mid(strbytesOriginal, 1, longStartSelPLaceHolder)
                For byteindexOffset = 1 To longSelLenPLaceHolder / 3
                    strUndoend = strUndoend & "00 "
                Next

                strUndoend = strUndoend & Mid(strbytesOriginal, longStartSelPLaceHolder + 1, Len(strbytesOriginal) - longStartSelPLaceHolder + 1 - longSelLenPLaceHolder)
            End If

            ' Truncating to intBlockSize * 3 characters keeps one block of "XX " groups, so bytes
            ' pushed past the end are dropped; with a block size of 16 that is 48 characters.
            strUndoend = Mid(strUndoend, 1, intBlockSize * 3)
            Me.rtbHexTbl.Text = strUndoend

        Else
            If rbFillLo.Checked = True Then
                For bytescopied = 0 To longUpperLimitBytes
                    If chkUndoFill.Checked = False Then
                        bytefillvalue = Convert.ToInt32(Me.txtFill.Text, 16)
                        ' The original byte is saved before it is changed, so that an undo run can
                        ' restore it.
                        UndoArray(bytescopied) = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 1, 2), 16)
                        bytebufferhex = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 1, 1), 16)
                        ' The first digit (the high nibble) is kept and the fill digit becomes the
                        ' low nibble: "3A" with fill 7 gives 3*16 + 7 = 0x37. The highest possible
                        ' value is 240 + 15 = 255, which fits in Byte.
                        bytebufferhex = 16 * bytebufferhex
                        bytebufferhex = bytebufferhex + bytefillvalue
                        bytes(bytescopied) = bytebufferhex
                    Else
                        bytes(bytescopied) = UndoArray(bytescopied)
                    End If
                Next
                ' After a fill the undo box is offered; after an undo run it is cleared and
                ' disabled, so each fill can be undone once.
                If chkUndoFill.Checked = False Then
                    chkUndoFill.Enabled = True
                Else
                    chkUndoFill.Enabled = False
                    chkUndoFill.Checked = False
                End If

            ElseIf rbFillHi.Checked = True Then
                For bytescopied = 0 To longUpperLimitBytes
                    If chkUndoFill.Checked = False Then
                        ' The fill value is parsed again on every pass because the line below
                        ' multiplies it by 16; if it were parsed once, it would grow sixteenfold
                        ' with each byte.
                        bytefillvalue = Convert.ToInt32(Me.txtFill.Text, 16)
                        UndoArray(bytescopied) = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 1, 2), 16)
                        ' The second digit (the low nibble) is kept and the fill digit becomes the
                        ' high nibble: "3A" with fill 7 gives 10 + 112 = 0x7A.
                        bytedeltaResult = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 2, 1), 16)
                        bytefillvalue = 16 * bytefillvalue
                        bytedeltaResult = bytedeltaResult + bytefillvalue
                        bytes(bytescopied) = bytedeltaResult
                    Else
                        bytes(bytescopied) = UndoArray(bytescopied)
                    End If
                Next
                If chkUndoFill.Checked = False Then
                    chkUndoFill.Enabled = True
                Else
                    chkUndoFill.Enabled = False
                    chkUndoFill.Checked = False
                End If

            ElseIf rbFillByte.Checked = True Then
                For bytescopied = 0 To longUpperLimitBytes
                    If chkUndoFill.Checked = False Then
                        UndoArray(bytescopied) = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 1, 2), 16)
                        ' The whole txtFill value is parsed as hex and written into every selected
                        ' byte.
                        bytes(bytescopied) = Convert.ToInt32(Me.txtFill.Text, 16)
                    Else
                        bytes(bytescopied) = UndoArray(bytescopied)
                    End If
                Next
                If chkUndoFill.Checked = False Then
                    chkUndoFill.Enabled = True
                Else
                    chkUndoFill.Enabled = False
                    chkUndoFill.Checked = False
                End If
            End If

            ' These four operations never write UndoArray, so an undo offer left over from an
            ' earlier fill must not stay active.
            If rbInvert.Checked = True Or rbReverse.Checked = True Or rbSWBytes.Checked = True Or rbSWNibbles.Checked = True Then
                chkUndoFill.Enabled = False
                chkUndoFill.Checked = False
            End If
            ' rbInvert, rbReverse, rbSWBytes, rbSWNibbles
            If rbInvert.Checked = True Then
                For bytescopied = 0 To longUpperLimitBytes
                    bytebufferhex = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 1, 2), 16)
                    ' Not on a Byte gives its bitwise complement: 0x3A becomes 0xC5.
                    bytes(bytescopied) = Not bytebufferhex
                Next
            ElseIf rbSWNibbles.Checked = True Then
                For bytescopied = 0 To longUpperLimitBytes
                    ' The two digits are joined in reverse order before parsing, so "3A" becomes
                    ' 0xA3.
                    bytebufferhex = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 2, 1) & Mid(strBytes, bytescopied * 2 + 1, 1), 16)
                    bytes(bytescopied) = bytebufferhex
                Next
            ElseIf rbSWBytes.Checked = True Then
                ' Each pass handles byte i and byte i+1; digit position i*2+3 is the start of byte
                ' i+1, so "1A2B" becomes 2B 1A. The multiple-of-4 check makes sure i+1 exists.
                For bytescopied = 0 To longUpperLimitBytes Step 2
                    'same thing as SWNibbles but then shift 2 places to skip every other byte
                    bytebufferhex = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 3, 2), 16)
                    bytes(bytescopied) = bytebufferhex
                    bytebufferhex = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 1, 2), 16)
                    bytes(bytescopied + 1) = bytebufferhex
                Next
            ElseIf rbReverse.Checked = True Then
                For bytescopied = 0 To longUpperLimitBytes
                    bytebufferhex = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 1, 2), 16)
                    ' Each byte goes to its mirrored slot; with three bytes, index 0 goes to 2 and
                    ' index 2 goes to 0.
                    bytes(longUpperLimitBytes - bytescopied) = bytebufferhex
                Next
            End If

            'rbIncrease, rbDecrease
            bytedeltaA = Convert.ToInt32(Mid(strBytes, 1, 2), 16)
            ' bytedeltaA holds the first selected byte, which is the base of every value in series
            ' mode.
            If rbIncrease.Checked = True Then
                For bytescopied = 0 To longUpperLimitBytes
                    If chkUndoFill.Checked = False Then
                        UndoArray(bytescopied) = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 1, 2), 16)
                        bytedeltaB = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 1, 2), 16)
                        bytedeltaResult = bytedeltaB
                        If chkSeries.Checked = False Then
                            bytedeltaResult = bytedeltaResult + Convert.ToInt32(Me.txtIncDec.Text, 16)
                        Else
                            ' Series mode ignores each byte's own value: first byte 0x10 with step
                            ' 2 gives 10, 12, 14.
                            bytedeltaResult = bytedeltaA + bytescopied * Convert.ToInt32(Me.txtIncDec.Text, 16)
                        End If
                        ' Results wrap modulo 256: 0xFF + 2 = 0x101 becomes 0x01.
                        Do While bytedeltaResult >= 256
                            bytedeltaResult = bytedeltaResult - 256
                        Loop
                        bytes(bytescopied) = bytedeltaResult
                    Else
                        bytes(bytescopied) = UndoArray(bytescopied)
                    End If
                Next
                If chkUndoFill.Checked = False Then
                    chkUndoFill.Enabled = True
                Else
                    chkUndoFill.Enabled = False
                    chkUndoFill.Checked = False
                End If
            ElseIf rbDecrease.Checked = True Then
                For bytescopied = 0 To longUpperLimitBytes
                    If chkUndoFill.Checked = False Then
                        UndoArray(bytescopied) = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 1, 2), 16)
                        bytedeltaB = Convert.ToInt32(Mid(strBytes, bytescopied * 2 + 1, 2), 16)
                        bytedeltaResult = bytedeltaB
                        If chkSeries.Checked = False Then
                            bytedeltaResult = bytedeltaResult - Convert.ToInt32(Me.txtIncDec.Text, 16)
                        Else
                            bytedeltaResult = bytedeltaA - bytescopied * Convert.ToInt32(Me.txtIncDec.Text, 16)
                        End If
                        ' Negative results wrap upward: 0x01 - 3 = -2 becomes 254 (0xFE).
                        Do While bytedeltaResult < 0
                            bytedeltaResult = bytedeltaResult + 256
                        Loop
                        bytes(bytescopied) = bytedeltaResult
                    Else
                        bytes(bytescopied) = UndoArray(bytescopied)
                    End If
                Next
                If chkUndoFill.Checked = False Then
                    chkUndoFill.Enabled = True
                Else
                    chkUndoFill.Enabled = False
                    chkUndoFill.Checked = False
                End If
            End If
            strBytes = ""
            For bytescopied = 0 To longUpperLimitBytes
                ' Every byte is rewritten as two uppercase hex digits and a space, which matches
                ' the table's three-characters-per-byte layout.
                strBytes = strBytes & bytes(bytescopied).ToString("X2") & " "
            Next

            'preserved deleted spaces at beginning, end, or both
            If blnUndoFill Then
                strBytes = strBytes & " "
            ElseIf blnLFatEnd = False Then
                ' The trailing space is dropped unless the original selection ended on one, so the
                ' pasted text covers the same span.
                strBytes = Mid(strBytes, 1, (Len(strBytes) - 1))
            End If

            If blnLFatBeginning Then
                strBytes = " " & strBytes
            End If

            ' The clipboard text is saved because the edit is applied by pasting the new text over
            ' the reselected span. The saved text is put back afterwards only if it was not empty.
            strClipboardPreSave = Clipboard.GetText()

            Me.rtbHexTbl.SelectionStart = longStartSelPLaceHolder
            Me.rtbHexTbl.SelectionLength = longSelLenPLaceHolder
            My.Computer.Clipboard.SetText(strBytes)
            Me.rtbHexTbl.Paste()

            If strClipboardPreSave <> "" Then
                Clipboard.SetText(strClipboardPreSave)
            End If
        End If

        ' Both branches end here, so delete and insert also get the selection reset to their
        ' adjusted span and recoloured.
        Me.rtbHexTbl.SelectionStart = longStartSelPLaceHolder
        Me.rtbHexTbl.SelectionLength = longSelLenPLaceHolder
        'typical text color for hex table:
        Me.rtbHexTbl.SelectionColor = Color.Red

        Me.Cursor = Cursors.Default
        Beep2()

    End Sub

    Private Sub txtJumpAddr_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJumpAddr.KeyPress
        ' Keys other than hex digits and control characters are blocked; backspace and Enter count
        ' as control characters and pass.
        Dim e1 As Boolean = Not Char.IsDigit(e.KeyChar) And UCase(e.KeyChar) <> "A" And UCase(e.KeyChar) <> "B" And UCase(e.KeyChar) <> "C" And UCase(e.KeyChar) <> "D" And UCase(e.KeyChar) <> "E" And UCase(e.KeyChar) <> "F" And e.KeyChar <> Chr(8) And Not Char.IsControl(e.KeyChar)
        If e1 Then
            e.Handled = True
        End If

        ' At 8 characters further printable keys are blocked with a message; control keys such as
        ' Enter still pass.
        e1 = Len(txtJumpAddr.Text) = 8 And Asc(e.KeyChar) <> 8 And Not Char.IsControl(e.KeyChar)
        If e1 Then
            e.Handled = True
            Beep2()
            MsgBox("Field is already at Hex character length limit of 8", CriticalOKOnly)
        End If

        e1 = e.KeyChar = Chr(13)
        If e1 Then
            btnGOTO_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The address box is disabled during the jump; each Exit Sub and the final branch enable it
    ''' again.
    ''' </summary>
    Private Sub btnGOTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGOTO.Click
        txtJumpAddr.Enabled = False
        Dim intRead As Integer, int0normalized As Integer, longLineCount As Integer
        If txtJumpAddr.Text = "" Then
            Beep2()
            MsgBox("Need to enter hex address below", CriticalOKOnly)
            txtJumpAddr.Enabled = True
            Exit Sub
        End If
        ' Prefixing "&H" makes CType parse the text as hex; the address must be below
        ' intDevBlockSize.
        If CType("&H" & txtJumpAddr.Text, Integer) > intDevBlockSize - 1 Then
            Beep2()
            MsgBox("Hex address exceeds address of IC device.", CriticalOKOnly)
            txtJumpAddr.Enabled = True
            Exit Sub
        End If

        intRead = CType("&H" & txtJumpAddr.Text, Integer)

        intStartAddr = Convert.ToInt32(strStartAddr, 16)  'Start of block
        If intRead >= intStartAddr And intRead <= intStartAddr + intBlockSize - 1 Then
            ' Each byte takes three characters in the table, so address 0x25 in a block starting
            ' at 0x20 is selected at character 15.
            int0normalized = (intRead - intStartAddr) * 3
            rtbHexTbl.SelectionStart = int0normalized
            rtbHexTbl.SelectionLength = 2
            txtJumpAddr.Enabled = True
            Exit Sub
        Else
            ' intStartAddr is set one block before the block holding the address, then
            ' btnNext_Click is called: 0x125 with a block size of 0x100 gives (1 - 1) * 0x100 = 0.
            intStartAddr = (CInt(intRead \ intBlockSize) - 1) * intBlockSize
            Call btnNext_Click(Nothing, Nothing)


            If bXPRO1AddrLimit = True Then
                txtJumpAddr.Enabled = True
                Exit Sub
            End If
            If chkNon00.Checked = True Then

            Else
                ' The offset uses intStartAddr as it stands after btnNext_Click returns; a byte is
                ' selected only when chkNon00 is unchecked.
                longLineCount = ((intRead - intStartAddr) * 3)
                rtbHexTbl.SelectionStart = longLineCount
                rtbHexTbl.SelectionLength = 2
                Me.rtbHexTbl_DoubleClick(Nothing, Nothing)
            End If
            txtJumpAddr.Enabled = True
        End If

    End Sub

    Private Sub txtHexTblWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHexTblWidth.KeyPress
        Dim intTestFieldInput As Integer = 0

        If e.KeyChar = Chr(13) Then

            Try
                ' Convert.ToInt32 throws on empty or non-decimal text, so the catch rejects the
                ' entry before the width is changed.
                intTestFieldInput = Convert.ToInt32(Me.txtHexTblWidth.Text)
            Catch ex As Exception
                Beep2()
                MsgBox("Entry must be decimal characters", CriticalOKOnly, "Hex Table Width Error")
                Exit Sub
            End Try

            rtbHexTbl.Width = CInt(Me.txtHexTblWidth.Text)
            intHexTblWidth = rtbHexTbl.Width
            Beep2()
        End If

    End Sub

    Private Sub txtHexTblWidth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHexTblWidth.TextChanged
        ' Typing here does not resize the table; this handler applies the width only while
        ' frmMainMenu's btnGetSettings has focus, and otherwise Enter in the KeyPress handler does
        ' it.
        If frmMainMenu.btnGetSettings.Focused = True Then
            rtbHexTbl.Width = CInt(Me.txtHexTblWidth.Text)
        End If
    End Sub
    Private Sub rtbHexTbl_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbHexTbl.SelectionChanged
        'begin by positioning textbox field to beginning of first selected line in hex table and r ight before first selected character in text table
        Dim lngSelectionStart As Integer
        Dim lngSelectionLength As Integer
        Dim longTextOffsetNoLFBufferA As Integer = 0
        Dim strTextTblSelection As String
        Dim longLFInTextSelect As Integer
        Dim longByteLenggthTextSelect As Integer
        Dim longNumBytesSelectA As Integer = 0
        Dim strTextTblSelectionA As String = ""
        lngSelectionStart = rtbHexTbl.SelectionStart
        lngSelectionLength = rtbHexTbl.SelectionLength
        If lngSelectionLength = 0 Then
            Me.rtbTextTbl.DeselectAll()
        Else
            longNumBytesSelectA = 0
            strTextTblSelection = ""
            strTextTblSelection = Mid(rtbHexTbl.Text, rtbHexTbl.SelectionStart + 1, Len(rtbHexTbl.SelectedText))


            strTextTblSelection = Replace(strTextTblSelection, " ", "")
            longByteLenggthTextSelect = Len(strTextTblSelection)
            ' start \ 3 turns a hex-table position into a byte index, and start \ 48 adds one line
            ' feed per 48 hex characters (16 bytes) of the text table: position 51 maps to 17 + 1
            ' = 18.
            longTextOffsetNoLFBufferA = (lngSelectionStart \ 3) + (lngSelectionStart \ 48)
            rtbTextTbl.SelectionStart = longTextOffsetNoLFBufferA
            longNumBytesSelectA = longByteLenggthTextSelect \ 2
            ' The first length uses the line-feed count kept from the previous selection, so the
            ' selection can reach past line feeds before they are counted.
            rtbTextTbl.SelectionLength = longNumBytesSelectA + intPrevLfCount
            strTextTblSelectionA = rtbTextTbl.SelectedText
            'Determine how many line feeds in Text selection by measuring the Len() discrepancy between selection and selection with line feeds removed.
            longLFInTextSelect = Len(strTextTblSelectionA) - Len(Replace(strTextTblSelectionA, vbLf, ""))
            'and store that value in intPrevLfCount for the next selection
            intPrevLfCount = longLFInTextSelect

            ' Line feeds take characters in the text table without being bytes, so the final
            ' length is the byte count plus the line feeds found.
            longNumBytesSelectA = longNumBytesSelectA + longLFInTextSelect
            'I had to trick into window thinking that the selection start includes line feeds because those increment to text without adding a byte of data. But the extra LFs
            'is noted, so the second SelectionLength property of the Text Table is shortened by the appropriate amount, intPrevLFCount.
            rtbTextTbl.SelectionLength = longNumBytesSelectA
            ' The displayed count leaves out the line feeds, so it shows the number of bytes
            ' selected.
            txtByteSel.Text = Len(rtbTextTbl.SelectedText) - longLFInTextSelect
            rtbHexTbl_VScroll(Nothing, Nothing)
        End If
    End Sub
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        rtbHexTbl.SelectAll()
        rtbTextTbl.SelectAll()
    End Sub

    Private Sub txtFill_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFill.KeyPress
        Dim e1 As Boolean = Not Char.IsDigit(e.KeyChar) And UCase(e.KeyChar) <> "A" And UCase(e.KeyChar) <> "B" And UCase(e.KeyChar) <> "C" And UCase(e.KeyChar) <> "D" And UCase(e.KeyChar) <> "E" And UCase(e.KeyChar) <> "F" And e.KeyChar <> Chr(8) And Not Char.IsControl(e.KeyChar)
        If e1 Then
            e.Handled = True
        Else
            e1 = e.KeyChar = Chr(13)
            If e1 Then
                ' Enter in an empty box does nothing; otherwise a fill option must be chosen
                ' before Execute runs, and Execute checks the digit count.
                If txtFill.Text = "" Then
                    Exit Sub
                End If
                If rbFillHi.Checked = False And rbFillLo.Checked = False And rbFillByte.Checked = False Then
                    Beep2()
                    MsgBox("A 'Fill' choice is not selected.", InfoOKOnly, "Select Fil Choice")
                    Exit Sub
                End If
                btnExecute_Click(Nothing, Nothing)

            End If
        End If

    End Sub

    Private Sub txtIncDec_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIncDec.KeyPress
        Dim e1 As Boolean = Not Char.IsDigit(e.KeyChar) And UCase(e.KeyChar) <> "A" And UCase(e.KeyChar) <> "B" And UCase(e.KeyChar) <> "C" And UCase(e.KeyChar) <> "D" And UCase(e.KeyChar) <> "E" And UCase(e.KeyChar) <> "F" And e.KeyChar <> Chr(8) And Not Char.IsControl(e.KeyChar)
        If e1 Then
            e.Handled = True
        Else
            e1 = e.KeyChar = Chr(13)
            If e1 Then
                ' As with the fill box, Enter runs Execute only when there is a value and increase
                ' or decrease is chosen.
                If txtIncDec.Text = "" Then
                    Exit Sub
                End If
                If rbDecrease.Checked = False And rbIncrease.Checked = False Then
                    Beep2()
                    MsgBox("An 'Increase/decrease' choice is not selected.", InfoOKOnly, "Select Fil Choice")
                    Exit Sub
                End If
                btnExecute_Click(Nothing, Nothing)

            End If
        End If

    End Sub

End Class
