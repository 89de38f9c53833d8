Imports System
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Math
Imports System.Array
Imports System.Text


Partial Module ModConvFmts

    '##################################################################################################################################
    ' These routines are used to convert specific EPROM programmer file formats to a raw array of 'bytes'. This byte array may be in
    ' sequence or may contain bytes of code of 'nearly' zero value. But the order of the bytes will be as they were in the file.
    ' Everything stays as read from the user specified input file.
    ' Straight binary file conversion will stay as loaded but the header will be analysed. Then the binary file format will be
    ' converted to the desired data format.
    ' If the data is sequential then the processing for this type of file assembly is looped here to create the PL2260 required file
    ' to be programmed to the EPROM.
    ' The original loaded data source file is never altered but the data array is added to or subtracted from in order
    ' to meet the input file (= output file) structure requirements.
    ' Adding or removing nulls from the start of the input array is probably all that is done to the data array throughout this sub.
    ' The desired output file creation will occur in the next big sub when the .prn file type is analysed. This new big sub will call
    ' whatever conversion routines are required for the specific file type. ie: 16.CMD
    '####################################################################################################################################


    '/*===================================================================================================================================
    '   Name:  	    Convert50_To_16
    '  Purpose:         converts ASCII HEXE code format to binary
    '--------------------------------------------------------------------------------------------------------------------------------------
    '   Receives: 		InArray()		 Source file byte array
    '
    '
    '   Returns:        OutArray()      The output file byte array
    '=====================================================================================================================================*/
    Public Function Convert50_TO_16(ByVal sdata() As Byte) As Byte()

        'In this format a new address block starts with "$A". The address ends at a "," or "." and
        'the data bytes follow as hex digits until the next "$".

        Dim ch As String
        Dim sAddr As String

        Dim strMyLine As String = ""
        ' Declare all local variables
        Dim i As Integer, j As Integer, k As Integer
        Dim dataLength As Integer, wCount As Integer, index As Integer
        Dim rCount As Integer, rCount2 As Integer
        Dim AddressLength As Integer
        Dim ArraySize As Integer
        Dim bExceedAddrOK As Boolean   'one hex digit per data byte

        Dim intAddrStart As Integer
        Dim IndexEndStx As Integer, bFoundEndStx As Integer

        Dim sCheckSum As String

        Dim Record() As Integer = {&H20, &H25, &H27, &H2C}

        Dim RecordDescrip() As String = _
            {"Space [50]", _
                "Percent [51]", _
                "Apostrophe [52]", _
                "Comma [53]", _
                "Space with SOH [55]", _
                "Percent with SOH [56]", _
                "SMS [57]", _
                "Comma with SOH [58]"}

        dataLength = 0
        k = 0
        sAddr = ""
        sCheckSum = ""
        wCount = 0

        '//---------------------------------------------------

        'Find starting line code.
        ArraySize = sdata.Length
        ' VB upper bounds are inclusive, so this holds ArraySize + 1 bytes. Each output byte uses
        ' at least two source characters, so the array is large enough.
        Dim OutArray(ArraySize) As Byte
        rCount = 0
        ch = ""
        intAddrStart = 0
        rCount2 = 0
        AddressLength = &HFF

        Dim b As Integer, FoundC As Integer

        b = 0
        FoundC = 0
        ' Indexes 0 to 100 are read, so the input must hold at least 101 bytes.
        For i = 0 To 100 'try 100 char 
            If (sdata(i) = &H2) Or (sdata(i) = &H1) Or (sdata(i) = &H12) Then

                ' sAddr doubles as the found flag: it stays "" unless STX (02), SOH (01) or SOM
                ' (12) is seen.
                If sdata(i) = &H2 Then sAddr = "STX"
                If sdata(i) = &H1 Then sAddr = "SOH"
                If sdata(i) = &H12 Then sAddr = "SOM"

                b = sdata(i)
                FoundC = i
                Exit For
            End If
        Next i

        If sAddr = "" Then
            Beep2()
            ' When loading, the failure is flagged quietly in strCmdStatus. From any other caller
            ' the user sees a message box.
            If (Not btn Is Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input")) Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & _
                       vbCrLf & "No Start Code found." & vbCrLf & "Will abort.", CriticalOKOnly, "ASCII Hex Conversion Error")
                strCmdStatus = "Not Found"
            End If
            ' Failure returns the input unchanged, so callers must check strCmdStatus rather than
            ' the result.
            Return sdata
        End If

        '//------------------------ FIND ENDPOINT ----------------------------------------------

        'find end of file marker !!!
        IndexEndStx = 0
        bFoundEndStx = 0

        ' Search backwards over the last 100 bytes for ETX (03) or 14, the end markers.
        For i = sdata.Length - 1 To sdata.Length - 100 Step -1      'if byte(x) = 03 ETX
            If (sdata(i) = &H3) Or (sdata(i) = &H14) Then 'or &h14 is (EOM?) the end of a M file
                ' Holds the index of the end marker, so 0 means no marker was found.
                bFoundEndStx = i        '03
                IndexEndStx = sdata(i)
                Exit For
            End If
        Next i

        If bFoundEndStx = 0 Then
            Beep2()
            If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & _
                       vbCrLf & "No End Code found." & vbCrLf & "Will abort.", CriticalOKOnly, "ASCII Hex Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Return sdata
        End If

        '//--------------------------------------- address logic ------------------------------------------

        For i = 0 To 100    'Find $A in first 100 char
            ' j points at the first address character after "$A".
            If (Chr(sdata(i)) = "$") AndAlso (Chr(sdata(i + 1)) = "A") Then
                strCmdStatus = "Found"
                j = i + 2
                Exit For
            End If
        Next i

        If strCmdStatus <> "Found" Then
            Beep2()
            If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & _
                       vbCrLf & "No Address found." & vbCrLf & "Will abort.", CriticalOKOnly, "ASCII Hex Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Return sdata
        End If

        'skip to the "," or "." that ends the first address
        '//---------------------

        Do While Not (Chr(sdata(j)) = "," Or Chr(sdata(j)) = ".")
            j = j + 1
        Loop
        ' Step past the "," or "." so j lands on the first data character.
        j = j + 1

        Do While sdata(j) = &HA Or sdata(j) = &HD     'skip LF(0AH) or CR(0DH) ASCII control chars
            j = j + 1
        Loop

        ' Look at the character after the first data digit. If it is not hex, the data is one hex
        ' digit per byte with a separator, e.g. "A B C". If it is hex, the data is two digits per
        ' byte, e.g. "AB CD".
        strMyLine = TestForHex(Chr(sdata(j + 1)))       'is char a hex number?

        'can now determine if data is 1 char or 2 char
        bExceedAddrOK = False
        If UCase(strMyLine) = "FAIL" Then
            bExceedAddrOK = True
        End If

        '//-----------------------------  find + clean top data in decoding tables --------------------------

        Dim s2 As String = ""               'read start address line eg: 0020 (abcd)

        For i = FoundC + 1 To sdata.Length - 1

            If sdata(i) = &H3 OrElse sdata(i) = &H14 Then
                Exit For           'this is end of a file
            End If

            Do While Not (Chr(sdata(i)) = "$" AndAlso Chr(sdata(i + 1)) = "A")     'find next $A
                i = i + 1
            Loop
            i = i + 2

            Do While Not (Chr(sdata(i)) = "," OrElse Chr(sdata(i)) = ".")
                s2 = s2 & Chr(sdata(i))
                i = i + 1
            Loop

            ' Only the first address block has its terminator within 10 bytes of the start code,
            ' so only the first address is tested for zero.
            If i < FoundC + 10 Then     'hexe start addr in first 10 bytes

                If Convert.ToInt32(s2, 16) <> 0 Then      'if 1st address <> 0
                    Beep2()
                    If (Not btn Is Nothing) Then
                        If (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") _
                            AndAlso frmMainMenu.txtIO_Offset.Text = "FFFFFFFF" Then
                            NonZeroFileWarning(s2)                  'test for change OK
                            If bNonzeroInputFileCancel Then
                                Return sdata
                            End If
                        End If
                    Else
                        MsgBox("Source file does not appear to be expected format!" & _
                               vbCrLf & "File has a non-Zero Start address" & vbCrLf & "Will abort.", CriticalOKOnly, "RCA Cosmac Conversion Error")
                        strCmdStatus = "Not Found"
                        Return sdata
                    End If
                End If
            End If

            i = i + 1
            intAddrStart = Convert.ToInt32(s2, 16)

            '//-------------------------------------

            Do While Not (Chr(sdata(i)) = "$")     'spin until next address block
                Do While sdata(i) = &HA OrElse sdata(i) = &HD     'if a LF(0AH) or CR(0DH) ASCII control char
                    i = i + 1               'skip it
                Loop
                If sdata(i) = &H3 OrElse sdata(i) = &H14 Then GoTo ETXexit
                If Chr(sdata(i)) = "$" Then GoTo endline70
                ' Each data byte takes one digit plus a separator (i + 2) or two digits plus a
                ' separator (i + 3), so the input must keep that exact spacing.
                If bExceedAddrOK Then
                    ' CByte accepts a "&H" prefixed string as a hex literal, e.g. "&H" & "F" gives
                    ' 15.
                    OutArray(index) = CByte("&H" & Chr(sdata(i)))   'just get 1 digit
                    i = i + 2
                Else
                    OutArray(index) = CByte("&H" & Chr(sdata(i)) & Chr(sdata(i + 1)))
                    i = i + 3
                End If
                index = index + 1
            Loop

endline70:
            ' Step back before the "$" so that the For loop's own increment still leaves i at or
            ' before it, and the $A search at the top of the loop finds this block instead of
            ' skipping to the next one.
            If bExceedAddrOK Then
                i = i - 3
            Else
                i = i - 2
            End If
            s2 = ""
        Next

        '//--------------------------------------
ETXexit:
        ' index counts the bytes written, so the upper bound is index - 1. With no data this is
        ' -1, which gives an empty array.
        dataLength = index - 1

        ReDim Preserve OutArray(dataLength)       'force size

        ' sdata is ByVal, so this rebinds only the local copy; the caller's array is not replaced.
        sdata = OutArray

        Return sdata                    'array is now clean (no header)

    End Function    'end convert 50 ____________________________________________________________________________

    '/*===================================================================================================================================
    '   Name:  	    Convert70_To_16
    '  Purpose:         converts RCA Cosmac (?M / !M) code format to binary
    '--------------------------------------------------------------------------------------------------------------------------------------
    '   Receives: 		InArray()		 Source file byte array
    '
    '
    '   Returns:        OutArray()      The output file byte array
    '=====================================================================================================================================*/
    'This function converts RCA Cosmac "?M" / "!M" code
    '
    Public Function Convert70_TO_16(ByVal sdata() As Byte) As Byte()

        ' Converts RCA Cosmac text that starts with "!M" or "?M", followed by a start address of
        ' up to four hex digits, then hex byte pairs.
        Dim i As Integer, j As Integer
        Dim ByteCnt As Integer

        Dim sByteCount As String
        Dim strFound As String

        Dim ArraySize As Integer
        Dim tempdata() As Byte

        '//---------------------------------------------------

        'Find starting line code.
        strFound = "Not Found"
        ArraySize = sdata.Length
        ' Each byte uses two hex characters, so ArraySize + 1 slots always suffice.
        ReDim tempdata(ArraySize)

        ' Reads i + 1, so the input must hold at least 22 bytes.
        For i = 0 To 20
            If Chr(sdata(i)) + Chr(sdata(i + 1)) = "!M" Or Chr(sdata(i)) + Chr(sdata(i + 1)) = "?M" Then
                strFound = "Found"
                Exit For
            End If
        Next i

        If strFound <> "Found" Then
            Beep2()
            If (Not btn Is Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input")) Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & _
                       vbCrLf & "Start (?M or !M) not Found." & vbCrLf & "Will abort.", CriticalOKOnly, "RCA Cosmac Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Return sdata
        End If

        sByteCount = ""
        ' Skip the two marker characters. The address ends at a space or after four characters,
        ' and j is left where data reading starts.
        i = i + 2
        For j = i To i + 3
            If Chr(sdata(j)) = " " Then Exit For
            sByteCount = sByteCount & Chr(sdata(j))
        Next j

        If Convert.ToInt32(sByteCount, 16) <> 0 Then       'if 1st address <> 0
            Beep2()
            If (Not btn Is Nothing) Then
                If (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") _
                    AndAlso frmMainMenu.txtIO_Offset.Text = "FFFFFFFF" Then
                    NonZeroFileWarning(sByteCount)
                    If bNonzeroInputFileCancel Then
                        Return sdata
                    End If
                End If
            Else
                MsgBox("Source file does not appear to be expected format!" & _
                       vbCrLf & "File has a non-Zero Start address" & vbCrLf & "Will abort.", CriticalOKOnly, "RCA Cosmac Conversion Error")
                strCmdStatus = "Not Found"
                Return sdata
            End If
        End If


        ByteCnt = 0
        sByteCount = ""

        For i = j To ArraySize - 1
            sByteCount = Chr(sdata(i))
            ' Separators, tabs and other control bytes are skipped, and so is a lone digit at the
            ' very end. Any other character must start a two-digit hex pair, and a non-hex
            ' character makes Convert.ToInt32 throw.
            If sByteCount = vbLf Or sByteCount = vbCr Or sByteCount = vbCrLf Or sByteCount = "," Or sByteCount = ";" Or sByteCount = " " Or sByteCount < " " Then
                'separator, skip it
            ElseIf i + 1 < ArraySize Then
                ' High digit times 16 plus low digit, e.g. "3F" gives 3 * 16 + 15 = 63.
                tempdata(ByteCnt) = Convert.ToInt32(Chr(sdata(i)), 16) * 16 + Convert.ToInt32(Chr(sdata(i + 1)), 16)
                ByteCnt = ByteCnt + 1
                ' Skip the second digit; the For increment then moves past it.
                i = i + 1
            End If
        Next

        ' Trim to the bytes actually decoded. With none, the upper bound is -1 and the result is
        ' empty.
        ByteCnt = ByteCnt - 1
        ReDim Preserve tempdata(ByteCnt)

        ReDim sdata(ByteCnt)

        For i = 0 To ByteCnt            'insure same array size with nulls removed
            sdata(i) = tempdata(i)
        Next i

        Return sdata        'array is now clean (no header)

    End Function    'end convert 70

    '/*===================================================================================================================================
    '   Name:  	    Convert80_To_16
    '  Purpose:         converts Fairchild Fairbug code format to binary
    '--------------------------------------------------------------------------------------------------------------------------------------
    '   Receives: 		InArray()		 Source file byte array
    '
    '
    '   Returns:        OutArray()      The output file byte array
    '=====================================================================================================================================*/
    'This function converts Fairchild Fairbug Ascii Hex format
    '
    Public Function Convert80_TO_16(ByVal sdata() As Byte) As Byte()

        ' Converts Fairchild Fairbug text: "S" plus a four-digit start address, then lines marked
        ' "X" holding 16 hex digits (8 bytes) each.
        Dim i As Integer, j As Integer
        Dim ByteCnt As Integer

        Dim sByteCount As String
        Dim strFound As String

        Dim ArraySize As Integer
        Dim tempdata() As Byte

        '//---------------------------------------------------

        'Find starting line code.
        strFound = "Not Found"
        ArraySize = sdata.Length
        ReDim tempdata(ArraySize)

        For i = 0 To 20
            If Chr(sdata(i)) = "S" Then
                strFound = "Found"
                Exit For
            End If
        Next i

        If strFound <> "Found" Then
            Beep2()
            If (Not btn Is Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input")) Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & _
                       vbCrLf & "Start character 'S' not found." & vbCrLf & "Will abort.", CriticalOKOnly, "Fairchild Fairbug Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Return sdata
        End If

        sByteCount = ""
        ' Always exactly four characters after "S" are taken as the address, with no stop at a
        ' separator.
        i = i + 1
        For j = i To i + 3
            sByteCount = sByteCount & Chr(sdata(j))
        Next j

        If Convert.ToInt32(sByteCount, 16) <> 0 Then       'if 1st address <> 0
            Beep2()
            If (Not btn Is Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input")) Then
                If frmMainMenu.txtIO_Offset.Text = "FFFFFFFF" Then
                    NonZeroFileWarning(sByteCount)
                    If bNonzeroInputFileCancel Then
                        Return sdata
                    End If
                End If
            Else
                MsgBox("Source file does not appear to be expected format!" & _
                       vbCrLf & "File has a non-Zero Start address" & vbCrLf & "Will abort.", CriticalOKOnly, "Fairchild Fairbug Conversion Error")
                strCmdStatus = "Not Found"
                Return sdata
            End If
        End If

        ByteCnt = 0
        sByteCount = ""

        For i = j To ArraySize - 1
            sByteCount = Chr(sdata(i))
            ' Each "X" is followed by 16 hex digits decoded as 8 bytes. Characters outside these
            ' groups are ignored.
            If sByteCount = "X" Then
                i = i + 1
                ' j is reused here. The outer loop's end value was fixed when it started, so this
                ' does not change its range.
                For j = i To i + 15 Step 2
                    tempdata(ByteCnt) = Convert.ToInt32(Chr(sdata(j)), 16) * 16 + Convert.ToInt32(Chr(sdata(j + 1)), 16)
                    ByteCnt = ByteCnt + 1
                Next
                ' After these 16 digits, the For increment moves one character further before
                ' scanning resumes.
                i = i + 16
            End If
        Next

        ByteCnt = ByteCnt - 1
        ReDim Preserve tempdata(ByteCnt)

        ReDim sdata(ByteCnt)

        For i = 0 To ByteCnt            'insure same array size with nulls removed
            sdata(i) = tempdata(i)
        Next i

        Return sdata        'array is now clean (no header)

    End Function    'end convert 80

End Module
