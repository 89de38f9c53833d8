Partial Public Class frmHexEdit
    Inherits System.Windows.Forms.Form

    Private Sub EnterASCIIStringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterASCIIStringToolStripMenuItem.Click
        'allows you to add a string into the Hex Editor by converting it into Hex bytes
        'on clipboard so they can be easily added into an existing Hex Editor line position
        Dim str1 As String = "" 'retrieves the ASCII string input from the user
        str1 = InputBox("Enter ASCII characters" & vbCrLf & vbCrLf & "To undo type Ctrl-Z twice", "ASCII-To-Hex INPUT", "")
        If str1 = "" Then Exit Sub

        Dim PriorClip As String = Clipboard.GetText 'stores the prior clipboard contents
        ' Only indices 0 to Len-1 are filled; the top element stays zero.
        Dim abAsciiBytes(Len(str1)) As Byte 'byte array sized to the string length
        Dim strAsciiStr As String = "" 'string variable to input 
        For i As Integer = 0 To Len(str1) - 1
            Dim intAsc As Integer = Asc(Mid(str1, i + 1, 1))
            ' A double-byte character gives its lead byte first.
            If intAsc < 0 Or intAsc > 255 Then strAsciiStr = strAsciiStr & Hex((intAsc >> 8) And &HFF)
            abAsciiBytes(i) = CByte(intAsc And &HFF)
            ' Hex adds no separator, so "AB" gives 65 and 66, then "4142".
            strAsciiStr = strAsciiStr & Hex(abAsciiBytes(i))
        Next i
        Clipboard.SetText(strAsciiStr)
        ' Sender and e are Nothing here, so the paste handler must not use them.
        PasteToolStripMenuItem_Click(Nothing, Nothing) 'simulates a Ctrl-V paste of the converted ASCII to Hex Bytes
        If PriorClip <> "" Then
            Clipboard.SetText(PriorClip) 'restores the prior clipboard contents
        Else
            Clipboard.Clear()
        End If
    End Sub

    Private Sub FindASCIIStringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'allows you to look for a string within the Hex Editor by searching its hex bytes
        Dim str1 As String = "" 'retrieves the ASCII string input from the user
        str1 = InputBox("Enter ASCII characters" & vbCrLf & vbCrLf & "To undo type Ctrl-Z twice", "ASCII-To-Hex INPUT", "")
        If str1 = "" Then Exit Sub

        Dim PriorClip As String = Clipboard.GetText 'stores the prior clipboard contents
        Dim intLen As Integer = Len(str1) 'counter length of ASCII string
        Dim strHexStr As String = rtbHexTbl.Text 'get current HexTable string
        ' Spaces and line breaks are removed so each two characters left form one byte.
        strHexStr = Replace(strHexStr, " ", "")
        strHexStr = Replace(strHexStr, vbCr, "")
        strHexStr = Replace(strHexStr, vbLf, "")
        Dim strAsciiSearch As String = ""
        ' Convert.ToInt32 throws on a non-hex pair; for example, "41 42" becomes "AB".
        For i As Integer = 1 To Len(strHexStr) Step 2 'convert hex data into ASCII for string search
            strAsciiSearch = strAsciiSearch & Chr(Convert.ToInt32(Mid(strHexStr, i, 2), 16))
        Next
        ' InStr is 1-based and returns 0 on no match; position n is byte n-1.
        Dim ASCIIpos As Integer = InStr(strAsciiSearch, str1) 'search for the ASCII string
        If ASCIIpos = 0 Then 'if it can't be found
            MsgBox(str1 & " not found!", InfoOKOnly, "STRING NOT FOUND")
            Exit Sub
        End If

    End Sub

End Class
