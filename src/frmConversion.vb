' Runs a number-conversion form in which decimal, hex, binary and single-character input boxes
' each refresh their own output boxes from TextChanged handlers, while KeyPress handlers filter
' keys and cap lengths before the text changes. BinaryParse, CtrlChar, TestForHex and TestForDec
' are shared helpers that these handlers call. Most arithmetic buttons rewrite one input box and
' leave the refresh of the outputs to that box's TextChanged handler. Decimal entry is capped at
' decLimit and hex entry at eight digits. A second hex box is operand B for hex add and subtract,
' and it is also the count for an FF-based checksum.
Imports System.Drawing.Font
Imports System.IO.Ports

Public Class frmConversion

    Dim intLimit As Integer = 10
    ''' <summary>
    ''' Hex digit cap, kept as text so it can be concatenated into the limit messages; the KeyPress
    ''' and multiply checks use the literal 8 themselves.
    ''' </summary>
    Dim strHexLimit As String = "8"
    ''' <summary>
    ''' 4294967295 is 2^32 - 1, the largest unsigned 32-bit value, so decimal entries stay
    ''' representable in eight hex digits.
    ''' </summary>
    Dim decLimit As Long = 4294967295
    ''' <summary>
    ''' Used only as the number quoted in limit messages.
    ''' </summary>
    Dim strdecLimit As String = String.Format(decLimit, "###,###,###")

    ''' <summary>
    ''' Single wrapper for the audible cue that every rejected key or invalid operation plays.
    ''' </summary>
    Sub Beep2()
        Beep()
    End Sub

    ''' <summary>
    ''' Sets the window title and puts the checksum caption in place before the user types anything.
    ''' </summary>
    Private Sub frmconversion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Dec <-> Hex "
        Label18.Text = "(Assumes FF is unprogrammed state)"
    End Sub

    ''' <summary>
    ''' Emptying the box raises txtBinary_TextChanged, whose empty-input branch blanks the derived
    ''' fields, so the clear buttons need no other work.
    ''' </summary>
    Private Sub btnClrBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClrBin.Click
        txtBinary.Text = ""
    End Sub

    Private Sub btnClrDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClrDec.Click
        txtDecimal.Text = ""
    End Sub

    Private Sub btnClrHex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClrHex.Click
        txtHex.Text = ""
    End Sub

    ''' <summary>
    ''' Bitwise NOT on a 64-bit Long: for example 5 becomes -6, because every bit including the sign
    ''' bit flips.
    ''' </summary>
    Private Sub btnNotDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotDec.Click
        Dim x As Long
        If txtDecimal.Text = Nothing Then
            Exit Sub
        End If
        If TestForDec(txtDecimal.Text) = "FAIL" Then
            Call Beep2()
            MsgBox("Non-decimal character(s) entered. Will abort.", , "Decimal to Hex Conversion")
            Exit Sub
        End If
        ' Thousands separators are removed first because Long.Parse is called without number-style
        ' flags.
        x = Long.Parse(Replace(txtDecimal.Text, ",", ""))
        x = Not x
        txtDecimal.Text = Strings.Format(x, "###,###,###")
    End Sub

    ''' <summary>
    ''' Complements the hex value as a 32-bit Int32: "5" becomes -6, which Hex prints as "FFFFFFFA".
    ''' Applying it again parses "FFFFFFFA" back to -6 and returns "5".
    ''' </summary>
    Private Sub btnNotHex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotHex.Click
        Dim x As Int32
        If txtHex.Text = Nothing Then
            Exit Sub
        End If

        If TestForHex(txtHex.Text) = "FAIL" Then
            Call Beep2()
            MsgBox("Non-hex character(s) entered. Will abort.", , "Hex to Decimal Conversion")
            Exit Sub
        End If

        x = Convert.ToInt32(txtHex.Text, 16)
        x = Not x
        txtHex.Text = Hex(x)
    End Sub

    ''' <summary>
    ''' Turns a hex string into space-separated 4-bit groups, one per digit. For example "A5" gives
    ''' 10, which becomes "1010", and 5, which becomes "0101", so the result is "1010 0101". Each
    ''' character must be a hex digit, because anything else reaches Convert.ToInt32 and throws.
    ''' </summary>
    Function BinaryParse(ByVal txtHex As String) As String
        Dim intPos As Integer
        Dim y As String
        Dim x1 As Integer
        Dim x2 As Integer
        Dim dum As String

        BinaryParse = ""

        For intPos = 1 To Len(txtHex)
            y = Mid(txtHex, intPos, 1)
            Select Case y
                Case "F", "f"
                    x1 = 15
                Case "E", "e"
                    x1 = 14
                Case "D", "d"
                    x1 = 13
                Case "C", "c"
                    x1 = 12
                Case "B", "b"
                    x1 = 11
                Case "A", "a"
                    x1 = 10
                Case Else
                    x1 = Convert.ToInt32(y)
            End Select

            dum = ""

            ' Repeated halving produces the bits from least to most significant, and each bit is
            ' prepended. For 5 the steps are remainder 1 giving 2, remainder 0 giving 1, remainder
            ' 1 giving 0, so the result is "101".
            Do While x1 > 0
                x2 = x1 Mod 2
                x1 -= x2
                x1 \= 2
                dum = x2.ToString + dum
            Loop

            ' A digit 0 leaves dum empty, and padding turns it into "0000", so every digit
            ' contributes exactly four bits.
            BinaryParse = BinaryParse & (dum.PadLeft(4, "0")) & " "

        Next intPos

        ' Drops the trailing space added after the last group.
        BinaryParse = Mid(BinaryParse, 1, (Len(BinaryParse) - 1))

    End Function

    ''' <summary>
    ''' Recomputes hex, binary and character views from the decimal box on every edit; commas are
    ''' stripped before any numeric use.
    ''' </summary>
    Private Sub txtDecimal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDecimal.TextChanged
        Dim y As String
        ' Entry is rejected by message only; the text stays, but the outputs are not refreshed.
        If Val(Replace(txtDecimal.Text, ",", "")) > 4294967295 Then
            MsgBox("Value of 4,294,967,295 would be exceeded.")
            Exit Sub
        ElseIf txtDecimal.Text = "" Then
            txtDec2Hex.Text = ""
            txtDec2Bin.Text = ""
            txtDec2ASCII.Text = ""
        Else
            y = Replace(txtDecimal.Text, ",", "")
            ' With no placeholders in y, String.Format returns y itself, so the box ends up
            ' showing the separator-free digits.
            txtDecimal.Text = String.Format(y, "###,###,###")

            txtDec2Hex.Text = Hex(Val(y))

            txtDec2Bin.Text = BinaryParse(Hex(Val(y)))

            ' Only 0 to 255 have a single-character view. Codes below 33 are shown by name through
            ' CtrlChar rather than as an invisible glyph, for example 10 shows "LF" and 65 shows
            ' "A".
            If (Val(y) > -1) And (Val(y) < 256) Then
                txtDec2ASCII.Text = Chr(CInt(y))
                If Val(y) < 33 Then
                    txtDec2ASCII.Text = CtrlChar(CInt(y))
                End If
            Else
                txtDec2ASCII.Text = ""
            End If

        End If

        ' Assigning Text moves the caret to the start; this puts it back at the end so typing
        ' continues naturally.
        txtDecimal.SelectionStart = txtDecimal.Text.Length() + 1

    End Sub

    ''' <summary>
    ''' Maps codes 0 to 32 to readable names. Callers only pass values below 33, and any other index
    ''' would fall outside the 33-slot array.
    ''' </summary>
    Function CtrlChar(ByVal value As Integer) As String

        Dim Ctrl(32) As String

        Ctrl(0) = "Null"
        Ctrl(1) = "SOH"
        Ctrl(2) = "STX"
        Ctrl(3) = "ETX"
        Ctrl(4) = "EOT"
        Ctrl(5) = "ENQ"
        Ctrl(6) = "ACK"
        Ctrl(7) = "Bell"
        Ctrl(8) = "BSpace"
        Ctrl(9) = "H-Tab"
        Ctrl(10) = "LF"
        Ctrl(11) = "V-Tab"
        Ctrl(12) = "FF"
        Ctrl(13) = "CR"
        Ctrl(14) = "SO"
        Ctrl(15) = "SI"
        Ctrl(16) = "DLE"
        Ctrl(17) = "DC1/XON"
        Ctrl(18) = "DC2/SOM"
        Ctrl(19) = "DC3/XOFF"
        Ctrl(20) = "DC4/EOM"
        Ctrl(21) = "NAK"
        Ctrl(22) = "SYN"
        Ctrl(23) = "ETB"
        Ctrl(24) = "Cancel"
        Ctrl(25) = "EM"
        Ctrl(26) = "SUB"
        Ctrl(27) = "ESC"
        Ctrl(28) = "FS"
        Ctrl(29) = "GS"
        Ctrl(30) = "RS"
        Ctrl(31) = "US"
        Ctrl(32) = "Space"

        Return Ctrl(value)

    End Function

    ''' <summary>
    ''' Spaces are ignored, so grouped input such as "00 FF" is read as "00FF".
    ''' </summary>
    Private Sub txtHex_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHex.TextChanged
        Dim strStrip As String = Replace(txtHex.Text, " ", "")
        If strStrip = "" Then
            txtHex2Dec.Text = ""
            txtHex2Bin.Text = ""
            txtHex2ASCII.Text = ""
        Else

            Try
                ' Zero is handled separately because the "###,###,###" pattern formats 0 as an
                ' empty string.
                If Convert.ToUInt32(strStrip, 16) = 0 Then
                    txtHex2Dec.Text = "0"
                Else
                    txtHex2Dec.Text = Strings.Format(Convert.ToUInt32(strStrip, 16), "###,###,###")
                End If
            Catch ex As Exception
                MsgBox("Hex value exceeds 8 characters. Please reduce value.", Module2260.CriticalOKOnly)
                txtHex2Bin.Text = ""
                txtHex2Dec.Text = ""
                Return
            End Try

            ' Round-tripping through Hex removes leading zeros, so "000A" becomes "A" and yields
            ' the single group "1010".
            txtHex2Bin.Text = BinaryParse(Hex(Convert.ToUInt32(strStrip, 16)))

            ' CLng accepts the separator-formatted decimal text, for example "4,660" for hex 1234,
            ' so the 0 to 255 character test can reuse the output box.
            If (CLng(txtHex2Dec.Text) < 256) And (CLng(txtHex2Dec.Text) >= 0) Then
                txtHex2ASCII.Text = Chr(CInt(txtHex2Dec.Text))
                If Val(txtHex2Dec.Text) < 33 Then
                    txtHex2ASCII.Text = CtrlChar(CInt(txtHex2Dec.Text))
                End If
            Else
                txtHex2ASCII.Text = ""
            End If

        End If

    End Sub

    ''' <summary>
    ''' Ctrl+A to Ctrl+Z arrive as codes 1 to 26. Adding 64 turns them into "A" to "Z" so a visible
    ''' letter is inserted; for example Ctrl+C gives 3 + 64 = 67, "C".
    ''' </summary>
    Private Sub txtASCII_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtASCII.KeyPress
        Dim f As New Font(txtASCII.Font, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
        Dim g As New Font(txtASCII.Font, FontStyle.Regular)

        If (Asc(e.KeyChar) > 0) And (Asc(e.KeyChar) < 27) Then
            e.KeyChar = Chr(Asc(e.KeyChar) + 64)
            txtASCII.Font = f
            e.Handled = False
            Call Beep2()
        Else
            txtASCII.Font = g
        End If

        ' Clearing the single existing character before the key is inserted keeps the box at one
        ' character at a time.
        If Len(txtASCII.Text) = 1 Then
            txtASCII.Text = ""
        End If

    End Sub

    Private Sub txtASCII_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtASCII.TextChanged

        If txtASCII.Text = "" Then
            txtASCII2Dec.Text = ""
            txtASCII2Hex.Text = ""
            txtASCII2Bin.Text = ""
        Else
            ' Asc reads only the first character, and the hex and binary outputs are derived from
            ' this decimal in sequence.
            txtASCII2Dec.Text = Asc(txtASCII.Text).ToString()
            txtASCII2Hex.Text = Hex(Val(txtASCII2Dec.Text))
            txtASCII2Bin.Text = BinaryParse(txtASCII2Hex.Text)
        End If

        ' Returns focus to the entry box after the outputs are written.
        Call txtASCII.Select()

        ' When the control-code marker font is active, decimal and hex are restated as the typed
        ' code: "C" (67) shows 3 and hex 3. The binary box keeps the value computed above from the
        ' letter.
        If (txtASCII.Font.Style = (FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)) And Not (txtASCII.Text = "") Then
            txtASCII2Dec.Text = (Asc(txtASCII.Text) - 64).ToString()
            txtASCII2Hex.Text = Hex(Val(txtASCII2Dec.Text))
        End If

    End Sub

    ''' <summary>
    ''' Converts the binary text to decimal, hex and character views. Spaces are stripped first, so
    ''' the grouped output of BinaryParse can be pasted back in.
    ''' </summary>
    Private Sub txtBinary_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBinary.TextChanged
        Dim intPos, i As Integer
        Dim sOriginal, sCurrent As String
        Dim sFinal As String
        Dim y As String

        If Trim(txtBinary.Text) = "" Then
            txtBin2Dec.Text = ""
            txtBin2Hex.Text = ""
            Return
        End If

        sFinal = ""
        sCurrent = " "
        sOriginal = txtBinary.Text

        'Strip out spaces
        For i = 1 To Len(sOriginal)

            If Mid$(sOriginal, i, 1) <> " " Then
                sFinal = sFinal & Mid$(sOriginal, i, 1)
            End If

        Next i

        txtBin2Dec.Text = ""

        ' Each bit is weighted by its power of two and added to the running total held in the
        ' output box. For "101" the total goes 4, then 4, then 5.
        For intPos = 1 To Len(sFinal)
            y = Mid(sFinal, intPos, 1)
            txtBin2Dec.Text = CStr(CInt(y) * (2 ^ (Len(sFinal) - intPos)) + Val(txtBin2Dec.Text))
        Next intPos

        txtBin2Hex.Text = Hex(Val(txtBin2Dec.Text))

        ' The character lookup runs on the plain decimal, before the separator formatting below
        ' rewrites the box.
        If (CLng(txtBin2Dec.Text) < 256) And (CLng(txtBin2Dec.Text) >= 0) Then
            txtBin2ASCII.Text = Chr(CInt(txtBin2Dec.Text))
            If Val(txtBin2Dec.Text) < 33 Then
                txtBin2ASCII.Text = CtrlChar(CInt(txtBin2Dec.Text))
            End If
        Else
            txtBin2ASCII.Text = ""
        End If

        ' Reformats the decimal with thousands separators by parsing the hex result back as an
        ' unsigned 32-bit value.
        txtBin2Dec.Text = Strings.Format(Convert.ToUInt32(txtBin2Hex.Text, 16), "###,###,###")

    End Sub

    ''' <summary>
    ''' Allows only 0, 1, space, Backspace and other control keys, and stops input once the digits,
    ''' not counting spaces, reach 32 bits.
    ''' </summary>
    Private Sub txtBinary_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBinary.KeyPress
        Const intLimit As Integer = 32
        Dim strStrip As String

        If (e.KeyChar <> "0") And (e.KeyChar <> "1") And (e.KeyChar <> ControlChars.Back) And (e.KeyChar <> " "c) And _
        Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Call Beep2()
        End If

        ' When the whole text is selected, the next key replaces it, so the length cap does not
        ' apply.
        If txtBinary.SelectedText = txtBinary.Text Then
            Exit Sub
        End If

        strStrip = Replace(txtBinary.Text, " ", "")

        If (Len(strStrip) = intLimit) And (Asc(e.KeyChar) <> 8) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Call Beep2()
            MsgBox("Field is already at binary character length limit of " & intLimit, Module2260.CriticalOKOnly)

        End If


    End Sub

    ''' <summary>
    ''' Allows hex digits in either case plus control keys. The cap counts raw characters, so spaces
    ''' count toward the eight.
    ''' </summary>
    Private Sub txtHex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHex.KeyPress

        If Not Char.IsDigit(e.KeyChar) And _
        UCase(e.KeyChar) <> "A" And _
        UCase(e.KeyChar) <> "B" And _
        UCase(e.KeyChar) <> "C" And _
        UCase(e.KeyChar) <> "D" And _
        UCase(e.KeyChar) <> "E" And _
        UCase(e.KeyChar) <> "F" And e.KeyChar <> ControlChars.Back And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Call Beep2()
        End If

        If txtHex.SelectedText = txtHex.Text Then
            Exit Sub
        End If

        If (Len(txtHex.Text) = 8) And (Asc(e.KeyChar) <> 8) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Call Beep2()
            MsgBox("Field is already at Hex character length limit of " & strHexLimit, Module2260.CriticalOKOnly)
        End If

    End Sub

    ''' <summary>
    ''' Predicts the text the key would produce (text before the selection, plus the key, plus text
    ''' after the selection) and rejects the key if that value exceeds decLimit. For example,
    ''' "429496729" with the caret at the end and key "6" would give 4294967296, so it is refused.
    ''' </summary>
    Private Sub txtDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDecimal.KeyPress
        Dim strBeforeChar As String
        Dim strAfterChar As String
        Dim strPotentialNewText As String
        Dim strChar As String
        Dim chrDec As Char

        If Not Char.IsDigit(e.KeyChar) And e.KeyChar <> ControlChars.Back And _
        Not Char.IsControl(e.KeyChar) And e.KeyChar <> ","c Then
            e.Handled = True
            Call Beep2()
        End If

        If txtDecimal.SelectedText = txtDecimal.Text Then
            Exit Sub
        End If

        strBeforeChar = txtDecimal.Text.Substring(0, txtDecimal.SelectionStart)

        strAfterChar = txtDecimal.Text.Substring(txtDecimal.SelectionStart + _
        txtDecimal.SelectionLength)

        strChar = String.Empty

        If Char.IsDigit(e.KeyChar) Then
            chrDec = e.KeyChar
            strChar = chrDec.ToString

            strPotentialNewText = strBeforeChar + strChar + strAfterChar
            ' Commas are removed before Val, because Val stops reading at the first comma.
            If Val(Replace(strPotentialNewText, ",", "")) > decLimit Then
                e.Handled = True
                MsgBox("Field cannot be increased beyond " & strdecLimit, Module2260.CriticalOKOnly)
            Else

            End If
        Else

        End If

    End Sub

    ''' <summary>
    ''' Treats the entered hex as a byte count and shows the sum of that many FF bytes, matching the
    ''' caption. Lengths over four hex digits are split with a space before the last four: 10 gives
    ''' FF0, 100 gives FF00, and 1000 gives "F F000".
    ''' </summary>
    Private Sub txtHex2Chksm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHex2ChkSm.TextChanged
        Dim x As Long
        Dim y As String

        If txtHex2ChkSm.Text = "" Then
            txtChksm.Text = ""
            Exit Sub
        End If

        Label18.Text = "(Assumes FF is unprogrammed state)"
        x = 255 * Convert.ToInt64(txtHex2ChkSm.Text, 16)
        y = Hex(Val(x))
        If Len(y) < 5 Then
            txtChksm.Text = y
        Else
            txtChksm.Text = Mid(y, 1, Len(y) - 4) & " " & Mid(y, Len(y) - 3, 4)
        End If

    End Sub

    ''' <summary>
    ''' Same hex-only key filter as txtHex, with an eight-character cap on this box.
    ''' </summary>
    Private Sub txtHex2ChkSm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHex2ChkSm.KeyPress
        Const intLimit As Integer = 8

        If Not Char.IsDigit(e.KeyChar) And _
        UCase(e.KeyChar) <> "A" And _
        UCase(e.KeyChar) <> "B" And _
        UCase(e.KeyChar) <> "C" And _
        UCase(e.KeyChar) <> "D" And _
        UCase(e.KeyChar) <> "E" And _
        UCase(e.KeyChar) <> "F" And _
        e.KeyChar <> ControlChars.Back And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Call Beep2()
        End If

        If txtHex2ChkSm.SelectedText = txtHex2ChkSm.Text Then
            Exit Sub
        End If


        If (Len(txtHex2ChkSm.Text) = intLimit) And (Asc(e.KeyChar) <> 8) Then
            e.Handled = True
            Call Beep2()
            MsgBox("Field is already at Character Limit Size of " & intLimit, Module2260.CriticalOKOnly)
        End If

    End Sub

    Private Sub btnClrChksm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClrChksm.Click
        txtHex2ChkSm.Text = ""
    End Sub

    ''' <summary>
    ''' Works from the hex output rather than the binary text, so the result is a full 32-bit
    ''' complement: hex 5 becomes FFFFFFFA and is written back as eight groups of four bits.
    ''' </summary>
    Private Sub btnNotBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotBin.Click

        Dim x As Integer
        Dim y As String

        If Not txtBin2Hex.Text = Nothing Then

            y = txtBin2Hex.Text
            x = Convert.ToInt32(txtBin2Hex.Text, 16)
            x = Not x
            y = Hex(x)
            txtBinary.Text = BinaryParse(y)

        End If

    End Sub

    ''' <summary>
    ''' The limit check uses Val on comma-stripped text, so an empty box counts as 0 and passes, and
    ''' the Else branch then writes "0".
    ''' </summary>
    Private Sub btnX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnX2.Click
        Dim x As Long
        If Val(Replace(txtDecimal.Text, ",", "")) * 2 > decLimit Then
            MsgBox("Result would exceed limit of " & strdecLimit, Module2260.CriticalOKOnly)
            Exit Sub
        End If
        If Not (txtDecimal.Text = "") Then
            x = Convert.ToInt64(txtDecimal.Text) * 2
            txtDecimal.Text = String.Format(x, "###,###,###")
        Else
            txtDecimal.Text = "0"
        End If

    End Sub

    Private Sub btnX8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnX8.Click
        Dim x As Long
        If Val(Replace(txtDecimal.Text, ",", "")) * 8 > decLimit Then
            MsgBox("Result would exceed limit of " & strdecLimit, Module2260.CriticalOKOnly)
            Exit Sub
        End If
        If Not (txtDecimal.Text = "") Then
            x = Convert.ToInt64(txtDecimal.Text) * 8
            txtDecimal.Text = String.Format(x, "###,###,###")
        Else
            txtDecimal.Text = "0"
        End If

    End Sub

    Private Sub btnX255_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnX255.Click
        Dim x As Long
        If Val(Replace(txtDecimal.Text, ",", "")) * 255 > decLimit Then
            MsgBox("Result would exceed limit of " & strdecLimit, Module2260.CriticalOKOnly)
            Exit Sub
        End If
        If Not (txtDecimal.Text = "") Then
            x = Convert.ToInt64(txtDecimal.Text) * 255
            txtDecimal.Text = String.Format(x, "###,###,###")
        Else
            txtDecimal.Text = "0"
        End If

    End Sub

    Private Sub btnX1024_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnX1024.Click
        Dim x As Long
        If Val(Replace(txtDecimal.Text, ",", "")) * 1024 > decLimit Then
            MsgBox("Result would exceed limit of " & strdecLimit, Module2260.CriticalOKOnly)
            Exit Sub
        End If
        If Not (txtDecimal.Text = "") Then
            x = Convert.ToInt64(txtDecimal.Text) * 1024
            ' Writes the product with separators to the debug output only; the box is set on the
            ' next line.
            Debug.Print(x.ToString("N0"))
            txtDecimal.Text = String.Format(x, "###,###,###")
        Else
            txtDecimal.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' Halving is refused when the result would be below 1 (for example 1 / 2 = 0.5) or would leave
    ''' a remainder, so the box keeps a positive whole number.
    ''' </summary>
    Private Sub btnDiv2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiv2.Click
        Dim x As Long
        If txtDecimal.Text = "" Then
            Exit Sub
        End If

        x = Convert.ToInt64(Replace(txtDecimal.Text, ",", ""))

        If x / 2 < 1 Then
            MsgBox("Result would be less than 1!")
            Exit Sub
        End If

        If Not x Mod 2 = 0 Then
            Call Beep2()
            MsgBox("Value cannot be evenly divided by 2!")
            Exit Sub
        End If
        ' x / 2 is floating-point division, but the remainder check above guarantees a whole
        ' result.
        txtDecimal.Text = String.Format(x / 2, "###,###,###")

    End Sub

    Private Sub btnDiv8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiv8.Click
        Dim x As Long
        If txtDecimal.Text = "" Then
            Exit Sub
        End If
        x = Convert.ToInt64(Replace(txtDecimal.Text, ",", ""))
        x = txtDecimal.Text

        If x / 8 < 1 Then
            MsgBox("Result would be less than 1!")
            Exit Sub
        End If

        If Not x Mod 8 = 0 Then
            Call Beep2()
            MsgBox("Value cannot be evenly divided by 8!")
            Exit Sub
        End If
        txtDecimal.Text = String.Format(x / 8, "###,###,###")

    End Sub

    ''' <summary>
    ''' Same rules as the other divide buttons with divisor 255: 510 becomes 2, while 500 is
    ''' refused.
    ''' </summary>
    Private Sub btnDiv255_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiv255.Click
        Dim x As Long
        If txtDecimal.Text = "" Then
            Exit Sub
        End If
        x = Convert.ToInt64(Replace(txtDecimal.Text, ",", ""))

        If x / 255 < 1 Then
            MsgBox("Result would be less than 1!")
            Exit Sub
        End If

        If Not x Mod 255 = 0 Then
            Call Beep2()
            MsgBox("Value cannot be evenly divided by 255!")
            Exit Sub
        End If
        txtDecimal.Text = String.Format(x / 255, "###,###,###")

    End Sub

    Private Sub btnDiv1024_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiv1024.Click
        Dim x As Long
        If txtDecimal.Text = "" Then
            Exit Sub
        End If
        x = Convert.ToInt64(Replace(txtDecimal.Text, ",", ""))

        If x / 1024 < 1 Then
            MsgBox("Result would be less than 1!")
            Exit Sub
        End If

        If Not x Mod 1024 = 0 Then
            Call Beep2()
            MsgBox("Value cannot be evenly divided by 1024!")
            Exit Sub
        End If
        txtDecimal.Text = String.Format(x / 1024, "###,###,###")

    End Sub

    ''' <summary>
    ''' Adds the main hex box (A) to the checksum hex box (B) and shows the sum in a separate result
    ''' box; neither input is changed.
    ''' </summary>
    Private Sub cmdHexPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHexPlus.Click
        Dim x1, x2, Sum As Long

        If (txtHex.Text = "") Or (txtHex2ChkSm.Text = "") Then
            MsgBox("No value entered in ons of the Hex fields")
            Exit Sub
        End If

        x1 = Convert.ToInt64(txtHex.Text, 16)
        x2 = Convert.ToInt64(txtHex2ChkSm.Text, 16)

        Sum = x1 + x2

        txtHexAHexB.Text = Hex(Val(Sum))
        txtHexAHexB.Text = Hex(Val(Sum))

    End Sub

    Private Sub cmdHexMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHexMinus.Click
        Dim x1, x2, Diff As Long

        If (txtHex.Text = "") Or (txtHex2ChkSm.Text = "") Then
            MsgBox("No value entered in ons of the Hex fields")
            Exit Sub
        End If

        x1 = Convert.ToInt64(txtHex.Text, 16)
        x2 = Convert.ToInt64(txtHex2ChkSm.Text, 16)
        ' Rejecting A < B keeps the difference non-negative, so Hex never prints a
        ' two's-complement value here.
        If x1 < x2 Then
            MsgBox("Hex(A) must be >= Hex(B)")
            Exit Sub
        End If

        Diff = x1 - x2

        txtHexAHexB.Text = Hex(Val(Diff))

    End Sub

    ''' <summary>
    ''' An empty box is first set to "0", which also raises txtHex_TextChanged, and the operation
    ''' then works on zero.
    ''' </summary>
    Private Sub btnHx2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHx2.Click
        Dim x As Long
        If txtHex.Text = "" Then
            txtHex.Text = "0"
        End If

        x = Convert.ToInt64(txtHex.Text, 16)
        x = x * 2
        ' A result longer than eight hex digits would overflow 32 bits: FFFFFFFF * 2 = 1FFFFFFFE
        ' is nine digits and is refused.
        If Len(Hex(Val(x))) > 8 Then
            MsgBox("Result would exceed hex length limit of " & strHexLimit, Module2260.CriticalOKOnly)
            Exit Sub
        End If
        txtHex.Text = Hex(Val(x))
    End Sub

    Private Sub btnHx1024_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHx1024.Click
        Dim x As Long
        If txtHex.Text = "" Then
            txtHex.Text = "0"
        End If

        x = Convert.ToInt64(txtHex.Text, 16)
        x = x * 1024
        If Len(Hex(Val(x))) > 8 Then
            MsgBox("Result would exceed hex length limit of " & strHexLimit, Module2260.CriticalOKOnly)
            Exit Sub
        End If
        txtHex.Text = Hex(Val(x))

    End Sub

    Private Sub btnHDiv2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHDiv2.Click
        Dim x As Long
        If txtHex.Text = "" Then
            txtHex.Text = "0"
        End If
        x = Convert.ToInt64(txtHex.Text, 16)
        If Not x Mod 2 = 0 Then
            Call Beep2()
            MsgBox("Value cannot be evenly divided by 2!")
            Exit Sub
        End If

        x = x \ 2
        txtHex.Text = Hex(Val(x))

    End Sub

    ''' <summary>
    ''' Divides only exact multiples of 1024 (hex 400) so the result stays whole: 800 becomes 2.
    ''' </summary>
    Private Sub btnHDiv1024_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHDiv1024.Click
        Dim x As Long
        If txtHex.Text = "" Then
            txtHex.Text = "0"
        End If
        x = Convert.ToInt64(txtHex.Text, 16)
        If Not x Mod 1024 = 0 Then
            Call Beep2()
            MsgBox("Value cannot be evenly divided by 2!")
            Exit Sub
        End If

        x = x \ 1024
        txtHex.Text = Hex(Val(x))

    End Sub

    Private Sub btnHplus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHplus1.Click
        Dim x As Long

        If txtHex.Text = "" Then
            txtHex.Text = "0"
        End If

        x = Convert.ToInt64(txtHex.Text, 16)
        x = x + 1
        txtHex.Text = Hex(Val(x))

    End Sub

    Private Sub btnHminus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHminus1.Click
        Dim x As Long

        If txtHex.Text = "" Then
            txtHex.Text = "0"
        End If

        x = Convert.ToInt64(txtHex.Text, 16)

        ' Stops at zero: decrementing 0 would give -1, so the value is left unchanged.
        If x - 1 > -1 Then
            x = x - 1
        Else
            Call Beep2()
            MsgBox("Value would be less than 0!")
            Exit Sub
        End If

        txtHex.Text = Hex(Val(x))

    End Sub

    ''' <summary>
    ''' Spaces are removed and written back first, which raises txtBinary_TextChanged once for the
    ''' compact text. Each remaining digit is then flipped, so "1010 0101" becomes "01011010".
    ''' </summary>
    Private Sub btnInvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvert.Click
        ' Invert Binary Value
        Dim intPos As Integer
        Dim strInverted As String = ""

        If txtBinary.Text = "" Then
            Exit Sub
        End If

        txtBinary.Text = Replace(txtBinary.Text, " ", "")

        For intPos = 1 To Len(txtBinary.Text)

            If CInt(Mid(txtBinary.Text, intPos, 1)) = 0 Then
                strInverted &= "1"
            Else
                strInverted &= "0"
            End If

        Next intPos
        txtBinary.Text = strInverted

    End Sub

    ''' <summary>
    ''' Reverses the characters exactly as typed, spaces included, so "1101" becomes "1011", which
    ''' is 11 instead of 13.
    ''' </summary>
    Private Sub BtnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReverse.Click
        ' Reverse Binary Value
        Dim intPos As Integer
        Dim strReversed As String = ""

        If txtBinary.Text = "" Then
            Exit Sub
        End If

        For intPos = 1 To Len(txtBinary.Text)
            strReversed = Mid(txtBinary.Text, intPos, 1) & strReversed
        Next intPos

        txtBinary.Text = strReversed

    End Sub

    Private Sub txtBin2ASCII_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBin2ASCII.TextChanged

    End Sub

    Private Sub txtBin2Hex_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBin2Hex.TextChanged

    End Sub

    ''' <summary>
    ''' Returns "PASS" or "FAIL" rather than a Boolean. The check stops at the first character not
    ''' found in the allowed set, and an empty string passes.
    ''' </summary>
    Function TestForHex(ByVal string2test As String) As String
        Dim strChar As String
        Dim x1, x2 As Integer
        Dim strHex As String = "0123456789abcdefABCDEF"

        TestForHex = "PASS"

        For x1 = 1 To Len(string2test)

            strChar = Mid(string2test, x1, 1)
            x2 = InStr(strHex, strChar)
            If x2 = 0 Then
                TestForHex = "FAIL"
                Exit For
            End If

        Next x1

        TestForHex = TestForHex
    End Function

    ''' <summary>
    ''' Accepts digits, commas and minus signs in any position, and keeps scanning after a failure;
    ''' an empty string passes.
    ''' </summary>
    Function TestForDec(ByVal string2test As String) As String
        Dim strChar As String
        Dim x1, x2 As Integer
        Dim strDec As String = "-,0123456789"

        TestForDec = "PASS"

        For x1 = 1 To Len(string2test)

            strChar = Mid(string2test, x1, 1)
            x2 = InStr(strDec, strChar)
            If x2 = 0 Then
                TestForDec = "FAIL"
            End If

        Next x1

    End Function

    ''' <summary>
    ''' Appending a zero shifts the value left one bit, doubling it: "101" (5) becomes "1010" (10).
    ''' </summary>
    Private Sub btnRotLt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotLt.Click
        '  String concatenation to add a zero to the right end of a string sized and stored as a 
        'string variable
        txtBinary.Text = txtBinary.Text & "0"

    End Sub

    ''' <summary>
    ''' Dropping the last character shifts the value right one bit and discards the low bit: "101"
    ''' (5) becomes "10" (2).
    ''' </summary>
    Private Sub btnRotRt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotRt.Click
        ' String segmenting to cut off the end portion of a string variable
        If txtBinary.Text = "" Then
            Exit Sub
        End If
        txtBinary.Text = Mid(txtBinary.Text, 1, Len(txtBinary.Text) - 1)

    End Sub


End Class
