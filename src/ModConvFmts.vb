' Prepares byte arrays for conversion into the "16" layout, and makes control characters visible
' in text shown to the user. ConvertArrays_To_16 first passes the array to
' Remove_LeadingEndingChars. That function trims a CR/LF lead-in, blocks of 50 or 100 nulls at
' either end, and a model-specific terminator. It records what it trimmed in
' strStartEndNullResults and writes notes to frmStrtEndNulls and frmSerMon. ConvertArrays_To_16
' then picks a converter from strModel and the format code; Convert11_To_16 is one such converter.
' Outcomes such as an unsupported format or a missing leader are reported through strCmdStatus, so
' callers read it after each call.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Module ModConvFmts
    ''' <summary>
    ''' Summary text built by Remove_LeadingEndingChars, for example "initial CR, &amp; LF, 50 Start
    ''' Nulls, 100 Ending Nulls." It keeps its last value until that function runs again on an array
    ''' of 51 bytes or more.
    ''' </summary>
    Public strStartEndNullResults As String = ""

    Public Function Format_for_TextDisplay(ByVal strTemp As String) As String

        ' Replaces NUL, backspace, tab, LF, CR and ESC in turn with the display values held in
        ' Null, BkSp, Tab, Lf, Cr and Esc. All other characters pass through unchanged.
        strTemp = Replace(strTemp, Chr(0), Null)
        strTemp = Replace(strTemp, Chr(8), BkSp)
        strTemp = Replace(strTemp, Chr(9), Tab)
        strTemp = Replace(strTemp, Chr(10), Lf)
        strTemp = Replace(strTemp, Chr(13), Cr)
        strTemp = Replace(strTemp, Chr(27), Esc)

        Return strTemp

    End Function

    ''' <summary>
    ''' Returns the converted array, or the trimmed but unconverted array when the format is not
    ''' matched. In both the unmatched case and the exception case, strCmdStatus tells the caller
    ''' that no conversion happened.
    ''' </summary>
    Public Function ConvertArrays_To_16(ByVal strFormat As String, ByVal Array() As Byte) As Byte()

        Try

            ' These formats pass through with no conversion on every model, so their leader and
            ' trailer bytes are kept as received (the Stag3000's own codes come as "Z" and "X").
            If strFormat = "16" OrElse strFormat = "0C" _
            OrElse strFormat = "Z," OrElse strFormat = "Z" OrElse strFormat = "X" Then Return Array
            ' Trimming runs before the model check, so every converted format loses its lead-in,
            ' its null blocks and its terminator first.
            Array = Remove_LeadingEndingChars(Array)

            ' The same format code can select different converters on different models; for
            ' example "02" uses Convert89 here but Convert83 for the Minato1866.
            If strModel = "Minato1890A" OrElse strModel = "Stag3000" Then
                Select Case strFormat
                    Case "01", "4"
                        Array = Convert83_TO_16(Array)
                    Case "02"
                        Array = Convert89_TO_16(Array)
                    Case "03"
                        Array = Convert10_To_16(Array)
                    Case "04", "5"
                        Array = Convert82_TO_16(Array)
                    Case "05", "9"
                        Array = Convert50_TO_16(Array)
                    Case "06"
                        Array = Convert30_TO_16(Array)
                    Case "07", "08", "6", "7"
                        Array = Convert86_TO_16(Array)
                    Case "09"
                        Array = Convert90_TO_16(Array)
                    Case "A"
                        Array = ConvertA_To_16(Array)
                    Case "F"
                        Array = Convert80_TO_16(Array)
                    Case "G"
                        Array = Convert81_TO_16(Array)
                    Case Else
                        strCmdStatus = "Format Not Supported"
                End Select
            ElseIf strModel = "Minato1866" Then
                Select Case strFormat
                    Case "00", "01"
                        Array = Convert86_TO_16(Array)
                    Case "02"
                        Array = Convert83_TO_16(Array)
                    Case "03"
                        Array = Convert82_TO_16(Array)
                    Case "04"
                        Array = Convert90_TO_16(Array)
                    Case "06"
                        Array = Convert50_TO_16(Array)
                    Case "07"
                        Array = Convert10_To_16(Array)
                    Case "08"
                        Array = Convert89_TO_16(Array)
                    Case Else
                        strCmdStatus = "Format Not Supported"
                End Select
            ElseIf strModel = "Digelec804-5" Then
                Select Case strFormat
                    Case "01"
                        Array = Convert50_TO_16(Array)
                    Case "10"
                        Array = Convert83_TO_16(Array)
                    Case "11", "31"
                        Array = Convert82_TO_16(Array)
                    Case "12"
                        Array = Convert86_TO_16(Array)
                    Case "13"
                        Array = Convert81_TO_16(Array)
                    Case Else
                        strCmdStatus = "Format Not Supported"
                End Select
            ElseIf InStr(strModel, "XPRO1") <> 0 Then
                Select Case strFormat
                    Case "88"
                        Array = Convert83_TO_16(Array)
                    Case "95"
                        ' I believe this is a wrong conversion, to ASCII, not ASCII with parities 
                        Array = Convert82_TO_16(Array)
                    Case Else
                        strCmdStatus = "Format Not Supported"
                End Select
            Else
                Select Case strFormat
                    Case "A"
                        Array = ConvertA_To_16(Array)
                    Case "10"
                        Array = Convert10_To_16(Array)
                    Case "11"
                        Array = Convert11_To_16(Array)
                    ' These are string ranges, so "12" To "13" also matches longer codes that sort
                    ' between them, such as "125". "30" To "32" with "35" To "37" leaves "33" and
                    ' "34" to fall through to Case Else.
                    Case "12" To "13"
                        Array = Convert12_To_16(Array)
                    Case "15"
                        Array = Convert15_To_16(Array)
                    Case "30" To "32", "35" To "37"
                        Array = Convert30_TO_16(Array)
                    Case "50" To "53", "55" To "58"
                        Array = Convert50_TO_16(Array)
                    Case "70"
                        Array = Convert70_TO_16(Array)
                    Case "80"
                        Array = Convert80_TO_16(Array)
                    Case "81"
                        Array = Convert81_TO_16(Array)
                    Case "82", "87"
                        Array = Convert82_TO_16(Array)
                    Case "83", "88"
                        Array = Convert83_TO_16(Array)
                    Case "85"
                        Array = Convert85_TO_16(Array)
                    Case "86", "94"
                        Array = Convert86_TO_16(Array)
                    Case "89"
                        Array = Convert89_TO_16(Array)
                    Case "90"
                        Array = Convert90_TO_16(Array)
                    Case "96"
                        Array = Convert96_TO_16(Array)
                    Case Else
                        strCmdStatus = "Format Not Supported"
                End Select
            End If
        Catch ex As Exception
            ' Any exception from trimming or conversion lands here, and the array is returned in
            ' whatever state it had reached.
            strCmdStatus = "Fail"
        End Try

        Return Array

    End Function

    ''' <summary>
    ''' Arrays shorter than 51 bytes are returned untouched, and the module-level flags and summary
    ''' text are left unchanged.
    ''' </summary>
    Public Function Remove_LeadingEndingChars(ByVal sdata() As Byte) As Byte()

        If sdata.Length < 51 Then Return sdata

        Dim strTemp As String = ""
        Dim strRemLdEndChars As String = ""
        Dim intOrigLength As Integer = sdata.Length
        Dim intRemovedChars As Integer = 0
        Dim strInputFormat As String = Microsoft.VisualBasic.Left(frmMainMenu.txtIOFormat.Text, 2)
        Dim intIO As Integer = 0
        Dim i As Integer

        intIO = 0
        ' intIO counts one or two lead-in bytes (LF, or CR, in either order). These bytes are
        ' dropped only together with a block of start nulls.
        If sdata(0) = 10 Then
            intIO = 1
            strTemp = "initial LF, "
            If sdata(1) = 13 Then
                strTemp &= "& CR, "
                intIO = 2
            End If
        ElseIf sdata(0) = 13 Then
            intIO = 1
            strTemp = "initial CR, "
            If sdata(1) = 10 Then
                strTemp &= "& LF, "
                intIO = 2
            End If
        End If
        strRemLdEndChars &= strTemp

        strInitialNulls50 = "50 Initial Nulls, "
        strInitialNulls100 = "100 Initial Nulls, "

        ' The 50-null test runs only when the 100-null test fails. Example: CR LF followed by 60
        ' zeros gives intIO=2, fails the 100 test at index 62, then passes the 50 test.
        For i = intIO To (intIO + 99)
            If sdata(i) <> 0 Then
                strInitialNulls100 = ""
                Exit For
            End If
        Next
        If strInitialNulls100 = "" Then
            For i = intIO To (intIO + 49)
                If sdata(i) <> 0 Then
                    strInitialNulls50 = ""
                    Exit For
                End If
            Next
        End If

        Dim sdataRet(sdata.Length - 1) As Byte
        ' Array assignment copies the reference, so sdataRet and sdata are the same array. The
        ' shift below therefore works in place. Because each destination index is lower than its
        ' source, no byte is overwritten before it is read.
        sdataRet = sdata

        If strInitialNulls100 <> "" Then
            For i = (intIO + 100) To sdata.Length - 1
                sdataRet(i - (intIO + 100)) = sdata(i)
            Next
            strRemLdEndChars &= "100 Start Nulls, "
            ' Example: 1000 bytes with intIO=2 and 100 start nulls shift 898 bytes to the front,
            ' and this keeps indexes 0 to 897.
            ReDim Preserve sdataRet(sdata.Length - 1 - intIO - 100)
            ' From here on, intOrigLength tracks the current length of sdataRet, and each later
            ' trim subtracts from it.
            intOrigLength = sdataRet.Length
            frmStrtEndNulls.txtStartNulls.Text = frmStrtEndNulls.txtStartNulls.Text & " Removed!"
        ElseIf strInitialNulls50 <> "" Then
            For i = (intIO + 50) To sdata.Length - 1
                sdataRet(i - (intIO + 50)) = sdata(i)
            Next
            strRemLdEndChars &= "50 Start Nulls, "
            frmStrtEndNulls.txtStartNulls.Text = frmStrtEndNulls.txtStartNulls.Text & " Removed!"
            ReDim Preserve sdataRet(sdata.Length - 1 - intIO - 50)
            intOrigLength = sdataRet.Length
        Else
            frmStrtEndNulls.txtStartNulls.Text = frmStrtEndNulls.txtStartNulls.Text & " None!"
        End If

        ' The code treats a final ">", CR, LF as the terminator for every model but the
        ' Minato1866. For the Minato1866 it uses byte &H14, CR, LF, "#". When a terminator is
        ' found, the removed bytes are prepended to the serial monitor's receive text.
        If strModel <> "Minato1866" Then
            strEndingTerm = "."
            Debug.Print(sdataRet(sdataRet.Length - 3))
            ' strEndingTerm starts non-empty, and any mismatching byte clears it, so all three
            ' bytes must match for the terminator to be removed.
            If sdataRet(sdataRet.Length - 3) <> &H3E Then strEndingTerm = ""
            Debug.Print(sdataRet(sdataRet.Length - 2))
            If sdataRet(sdataRet.Length - 2) <> &HD Then strEndingTerm = ""
            Debug.Print(sdataRet(sdataRet.Length - 1))
            If sdataRet(sdataRet.Length - 1) <> &HA Then strEndingTerm = ""
            If strEndingTerm <> "" Then
                intOrigLength -= 3
                ReDim Preserve sdataRet(intOrigLength - 1)
                frmStrtEndNulls.txtTerm.Text = "Minus end >, CR, LF!"
                frmSerMon.rtbReceive.Text = ">" & Cr & Lf & vbCrLf & frmSerMon.rtbReceive.Text
                intRemovedChars += 3
            Else
                frmStrtEndNulls.txtTerm.Text = frmStrtEndNulls.txtTerm.Text & " None!"
            End If
        Else
            strEndingTerm = ", and ending 'D4 CR LF #."
            Debug.Print(sdataRet(sdataRet.Length - 4))
            If sdataRet(sdataRet.Length - 4) <> &H14 Then strEndingTerm = ""
            Debug.Print(sdataRet(sdataRet.Length - 3))
            If sdataRet(sdataRet.Length - 3) <> &HD Then strEndingTerm = ""
            Debug.Print(sdataRet(sdataRet.Length - 2))
            If sdataRet(sdataRet.Length - 2) <> &HA Then strEndingTerm = ""
            Debug.Print(sdataRet(sdataRet.Length - 1))
            If sdataRet(sdataRet.Length - 1) <> &H23 Then strEndingTerm = ""
            If strEndingTerm <> "" Then
                intOrigLength -= 4
                ReDim Preserve sdataRet(intOrigLength - 1)
                frmStrtEndNulls.txtTerm.Text = "Minus end D4, CR, LF, #!"
                frmSerMon.rtbReceive.Text = "d4" & Cr & Lf & "#" & vbCrLf & frmSerMon.rtbReceive.Text
                intRemovedChars += 4
            Else
                frmStrtEndNulls.txtTerm.Text = frmStrtEndNulls.txtTerm.Text & " None!"
            End If
        End If

        strEnding50Nulls = "50 Nulls, "
        strEnding100Nulls = "100 Nulls, "

        ' The end-null check runs after the terminator is removed, so nulls that sat just before
        ' the terminator are found. The 100-byte check runs first, and the 50-byte check is only
        ' the fallback.
        For i = (intOrigLength - 100) To (sdataRet.Length - 1)
            If sdataRet.Length < 101 Then
                strEnding100Nulls = ""
                Exit For
            End If
            If sdataRet(i) <> 0 Then
                strEnding100Nulls = ""
                Exit For
            End If
        Next
        If strEnding100Nulls <> "" Then
            intOrigLength -= 100
            ReDim Preserve sdataRet(intOrigLength - 1)
            strRemLdEndChars &= "100 Ending Nulls"
        Else
            For i = (intOrigLength - 50) To (sdataRet.Length - 1)
                If sdataRet.Length < 51 Then
                    strEnding50Nulls = ""
                    Exit For
                End If
                If sdataRet(i) <> 0 Then
                    strEnding50Nulls = ""
                    Exit For
                End If
            Next
            If strEnding50Nulls <> "" Then
                intOrigLength -= 50
                ReDim Preserve sdataRet(intOrigLength - 1)
                strRemLdEndChars &= "50 Ending Nulls"
            End If
        End If

        ' The summary ends with "." when no terminator was found, or with the terminator's text
        ' otherwise. In the Minato1866 case, that text follows the preceding entries after a
        ' comma.
        If strEndingTerm = "" Then
            strRemLdEndChars &= "."
        Else
            strRemLdEndChars &= strEndingTerm
        End If
        strStartEndNullResults = strRemLdEndChars

        ReDim sdata(intOrigLength)
        ' The returned array is the trimmed sdataRet. The array created by the ReDim just above is
        ' replaced by this assignment.
        sdata = sdataRet

        Return sdata

    End Function

    ''' <summary>
    ''' Expects optional CR/LF bytes, a run of &amp;HFF rubouts, then a single null, then the data.
    ''' Returns only the bytes after that null.
    ''' </summary>
    Public Function Convert11_To_16(ByVal sdata() As Byte) As Byte()

        Dim ilfo As Integer = 0
        Dim iorgstart As Integer = 0
        Dim intChr255count As Integer = 0
        Dim i As Integer
        Dim intOrigLength As Integer = sdata.Length
        Dim sdatastart As Integer = 0
        Dim intNewLength As Integer
        Dim sdata_new() As Byte
        Dim x As Integer


        ' Detect start of data after leader.

        sdatastart = 0
        ' Only the first 11 bytes are checked for CR/LF. If all 11 are CR or LF, sdatastart stays
        ' 0 and the rubout scan starts at index 0.
        For i = ilfo To 10
            If sdata(i) <> 10 AndAlso sdata(i) <> 13 Then
                sdatastart = i
                Exit For
            End If
        Next

        For i = sdatastart To intOrigLength - 1
            If sdata(i) = &HFF Then
                intChr255count += 1
                sdatastart = i + 1
            ElseIf sdata(i) <> 0 OrElse intChr255count = 0 Then
                Call Beep2()
                ' Loads started from btnLoadFile or btnCRC32Input fail with no dialog box. Other
                ' callers see a message box and get "Not Found". In both cases the input array is
                ' returned unchanged.
                If Not btn Is Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                    strCmdStatus = "Fail"
                Else
                    MsgBox("Source file does not appear to be expected format!" & vbCrLf _
                        & "Rubout leader not found." & vbCrLf _
                        & "Will abort.", CriticalOKOnly, _
                        "Dec Binary Conversion Error")
                    strCmdStatus = "Not Found"
                End If
                Return sdata
            Else
                ' If the scan reaches the end with only rubouts, sdatastart equals the length, and
                ' the result is an empty array.
                sdatastart = i + 1
                GoTo EndLoop
            End If
        Next
EndLoop:

        ' Copy array to temp array starting where 1st 10 ASCII char is found.

        intNewLength = intOrigLength - sdatastart
        ' The temporary array has one spare element. The copy back below sizes sdata to exactly
        ' intNewLength bytes.
        ReDim sdata_new(0 To intNewLength)
        For i = 0 To intNewLength - 1
            sdata_new(i) = sdata(i + sdatastart)
        Next

        ' Copy temp array back to orig array.

        ReDim sdata(0 To intNewLength - 1)
        For i = 0 To intNewLength - 1
            sdata(i) = sdata_new(i)
        Next

        Return sdata

    End Function

End Module
