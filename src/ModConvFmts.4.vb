Partial Module ModConvFmts
#Region "File Format Conversion"

#Region "MOS Technology"

    Public Function Convert81_TO_16(ByVal sdata As Byte()) As Byte()
        Dim StrData As String = ""
        Dim TotalNumBytes2Parse As Integer = 0
        Dim SrcLen As Integer = sdata.Length
        ' The buffer holds the input length plus one. Each data byte costs two hex characters, so
        ' data alone fits; gap padding grows it by the bytes it adds.
        Dim LoadDataDim7() As Byte = New Byte(SrcLen) {}
        Dim StartPos As Integer = 4
        Dim bEndFound As Boolean = False
        Dim strAddr As String = ""
        Dim intRecAddr As Integer = 0
        Dim StrTemp As String = ""
        Dim LastAddrCntr As Integer = 0
        Dim NumMissingBytes2Fill As Integer = 0
        Dim MissingVal As Integer = 255           ' assume contents of missing bytes is 0xFF
        If frmXlateFormat.rb00.Checked Then MissingVal = 0
        Dim k As Integer = 0
        Dim ctr As Integer = 0
        Dim m As Integer = 0
        Dim j As Integer

        ' Verify input data contains an ASCII ";"
        Try
            ' With no ';' the index runs past the end, and the exception is the not-found path.
            Do Until Chr(sdata(m)) = ";"
                m = m + 1
            Loop
        Catch ex As Exception
            Call Beep2()
            ' The Load and CRC32 buttons fail without a message by setting strCmdStatus; other
            ' callers get a message box.
            If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then strCmdStatus = "Fail" Else MsgBox("Source file does not appear to be expected format!" & vbCrLf & "Start character ';' not found." & vbCrLf & "Will abort.", CriticalOKOnly, "MOS Technology Conversion Error") : strCmdStatus = "Not Found"
            Return sdata
        End Try

        ' Get Start Address as string from the four characters past ";nn"
        For j = m + 3 To m + 6
            strAddr = strAddr & Chr(sdata(j))
        Next

        ' Look for the ";00" end record near the end of the file
        For j = sdata.Length - 3 To Math.Max(0, sdata.Length - 201) Step -1
            ' Only the last 200 characters are searched, and the result only sets a warning. The
            ' conversion itself stops at the "00" byte count below.
            If Chr(sdata(j)) & Chr(sdata(j + 1)) & Chr(sdata(j + 2)) = ";00" Then
                bEndFound = True
                Exit For    '<=============================================
            End If
        Next j
        If Not bEndFound Then
            ' Failure to find signoff is not necessarily a show-stopper
            frmXlateFormat.txtStatus.Text = "No Signoff Rcd!"
            Application.DoEvents()
            frmMainMenu.wait(1000)
        End If

        Try
            ' Start converting each data record, which begins with ';'
            For j = m To sdata.Length - 1
                ' A byte count of "00" marks the end record
                If Chr(sdata(j + 1)) & Chr(sdata(j + 2)) = "00" Then Exit For

                ' Get record address as string from the four characters past ";nn"
                StrTemp = ""
                For k = j + 3 To j + 6
                    StrTemp = StrTemp & Chr(sdata(k))
                Next
                ' Non-hex address characters throw FormatException, which the Catch reports
                ' through ex.Message.
                intRecAddr = System.Convert.ToInt32(StrTemp, 16)

                ' For first in-context record, if there is a non-zero start address,
                ' let the user know they have to set 'RAM Offset' to 'FFFFFFFF'
                ' for this data to go to address 0x00 in the RAM abstraction model
                If j = m AndAlso intRecAddr <> 0 AndAlso frmMainMenu.txtIO_Offset.Text = "FFFFFFFF" Then
                    ' Summarize and warn user, to avoid disappointment with results
                    Call NonZeroFileWarning(StrTemp)
                    ' This is set only by Cancel in NonZeroFileWarning. Returning sdata hands back
                    ' the data unconverted.
                    If bNonzeroInputFileCancel Then
                        Return sdata       '======================================
                    End If
                End If ' end check for non-zero start address in first record

                ' If the record address is beyond the last address, pad the gap
                ' with the default value
                NumMissingBytes2Fill = intRecAddr - LastAddrCntr
                ' Example: LastAddrCntr 0x0010 and record address 0x0018 write 8 bytes of
                ' MissingVal. A lower record address writes no padding, its bytes are still
                ' appended after the previous ones, and LastAddrCntr moves back to that address.
                If NumMissingBytes2Fill <> 0 Then
                    ReDim Preserve LoadDataDim7(LoadDataDim7.Length + Math.Max(NumMissingBytes2Fill, 0))
                    For k = j To (j + NumMissingBytes2Fill - 1)
                        LoadDataDim7(ctr) = MissingVal
                        ctr += 1
                    Next
                End If
                LastAddrCntr += NumMissingBytes2Fill

                ' Byte count of the record
                StrData = System.Convert.ToChar(sdata(j + 1)) & System.Convert.ToChar(sdata(j + 2))
                TotalNumBytes2Parse = System.Convert.ToInt32(StrData, 16)
                ' k takes 1, 3, 5, and so on, so each pair is read at j+6+k and the first data
                ' byte sits at j+7.
                For k = 1 To 2 * TotalNumBytes2Parse Step 2
                    StrData = System.Convert.ToChar(sdata(j + 2 + StartPos + k))
                    StrData = StrData & System.Convert.ToChar(sdata(j + 2 + StartPos + k + 1))
                    LoadDataDim7(ctr) = System.Convert.ToInt32(StrData, 16)
                    ' For quick debug only
                    If LoadDataDim7(ctr) = 0 Then k = k
                    ctr += 1
                Next
                ' Data takes 2*count characters starting 7 past ';' (1 for ';', 2 for count, 4 for
                ' address). This puts j on the first character after the data, and the scan below
                ' skips the rest of the record.
                j = j + 2 + StartPos + 2 + 2 * TotalNumBytes2Parse - 1

                ' Scan for start of next line, expected to be ';'
                While Chr(sdata(j + 1)) <> ";"
                    j = j + 1
                    ' Fewer than 8 characters left cannot hold another record header, so
                    ' conversion ends with what was collected. LastAddrCntr is not updated for
                    ' this record, but it is no longer read.
                    If j > sdata.Length - 8 Then
                        Exit For
                    End If
                End While
                LastAddrCntr += TotalNumBytes2Parse
            Next ' Data Start pos
        Catch ex As Exception
            Call Beep2()
            If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & vbCrLf & ex.Message & vbCrLf & "Will abort.", CriticalOKOnly, "MOS Technology Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Return sdata    '<==============================================
        End Try
        ' ctr counts the bytes written, and upper bound ctr-1 keeps exactly that many. The result
        ' is an empty array when none were written.
        ctr = ctr - 1

        ReDim Preserve LoadDataDim7(ctr)
        sdata = LoadDataDim7
        Return sdata

    End Function


    Public Sub NonZeroFileWarning(Optional ByVal strStartAddr As String = "")
        Call Beep2()
        Dim msg As String = "Data start address specified in file is not 0x00. "
        If strStartAddr <> "" Then msg += "It is: 0x" & strStartAddr & "."
        ' Only the Load and CRC32 buttons prompt. Other callers just hear the beep, and
        ' bNonzeroInputFileCancel is left as it was.
        If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
            Dim rslt As MsgBoxResult
            rslt = MsgBox(msg & vbCrLf & "With 'I/O Addr Offset' of 'FFFFFFFF', programmer will ignore" & vbCrLf _
                             & "start address and shift data to 'RAM Strt Addr' (usually '0x00')." & vbCrLf & vbCrLf _
                             & "If this is not intended, cancel input, change 'I/O Addr Offset' to '0'," & vbCrLf _
                             & "and try again." & vbCrLf & vbCrLf _
                             & "Also consider pre-filling RAM with default values of 'FF' or '00'." & vbCrLf _
                             & "  (usually unprogrammed state of selected IC)" & vbCrLf & vbCrLf _
                             & "'OK' will continue FILE INPUT; 'Cancel' to make changes.", QuestionOKCancel, _
                             "NON-ZERO Start Address")
            If rslt = MsgBoxResult.Cancel Then bNonzeroInputFileCancel = True
        End If
    End Sub

    Public Function Convert83_TO_16(ByVal sdata As Byte()) As Byte()
        Dim strDataStartAddr As String = ":"     ' start character of each record
        Dim strBeginEndFile As String = ":00000001FF"    ' eof marker
        Dim StrTemp As String = ""
        Dim NumBytesFollowing As Integer = 0
        Dim DataLength As Integer = sdata.Length
        Dim LoadDataDim7() As Byte = New Byte(DataLength) {}
        Dim StartPos As Integer = 4
        Dim BaseSegment As String = ""
        Dim iBaseSegmentL As Integer = 0
        Dim FromLastAddrCntr As String = ""
        Dim iBaseSegmentH As Integer = 0
        Dim iParsAddr As Integer = 0
        Dim DataStartAddr As String = ""
        Dim LastAddrCntr As Integer = 0
        Dim NumMissingBytes2Fill7 As Integer = 0
        Dim strExtData As String = ""
        Dim MissingVal As Integer = 255
        If frmXlateFormat.rb00.Checked Then MissingVal = 0
        Dim k As Integer = 0
        Dim ctr As Integer = 0
        Dim FirstRecPos As Integer = 0
        Dim j As Integer

        '==============================================================================
        ' Record order is expected to be chronological. A record whose address lies
        ' beyond the last converted address is preceded by padding with the default
        ' value. The end record ':00000001FF' stops the conversion.
        '==============================================================================

        Try
            ' First find the start of the first record
            Do Until Chr(sdata(FirstRecPos)) = ":"
                FirstRecPos = FirstRecPos + 1
            Loop
            For j = FirstRecPos To sdata.Length - 1
                ' If record type is "01" then we got to EOF
                If Chr(sdata(j + 7)) & Chr(sdata(j + 8)) = "01" Then
                    Exit For

                ElseIf Chr(sdata(j + 7)) & Chr(sdata(j + 8)) = "03" Or Chr(sdata(j + 7)) & Chr(sdata(j + 8)) = "05" Then
                    ' Skip over start segment/linear address records
                    Do Until Chr(sdata(j + 1)) = ":"
                        j = j + 1
                    Loop

                ElseIf Chr(sdata(j + 7)) & Chr(sdata(j + 8)) = "02" Then
                    ' Extended segment address
                    BaseSegment = Chr(sdata(j + 9)) & _
                         Chr(sdata(j + 10)) & _
                         Chr(sdata(j + 11)) & _
                         Chr(sdata(j + 12))
                    ' Appending one zero digit multiplies by 16: segment "1000" gives base
                    ' 0x10000. The base is added to every data record until the next type 02
                    ' record.
                    iBaseSegmentL = System.Convert.ToInt32((BaseSegment & "0"), 16)
                    Do Until Chr(sdata(j + 1)) = ":"
                        j = j + 1
                    Loop

                ElseIf Chr(sdata(j + 7)) & Chr(sdata(j + 8)) = "04" Then
                    ' ULBA
                    FromLastAddrCntr = Chr(sdata(j + 9)) & _
                        Chr(sdata(j + 10)) & _
                        Chr(sdata(j + 11)) & _
                        Chr(sdata(j + 12))
                    iBaseSegmentH = System.Convert.ToInt32((FromLastAddrCntr & "0000"), 16)
                    Do Until Chr(sdata(j + 1)) = ":"
                        j = j + 1
                    Loop

                ElseIf Chr(sdata(j + 7)) & Chr(sdata(j + 8)) = "00" Then
                    ' Std data record
                    ' Combine base segment and offset into an address
                    StrTemp = System.Convert.ToChar(sdata(j + 1)) & System.Convert.ToChar(sdata(j + 2))
                    NumBytesFollowing = System.Convert.ToInt32(StrTemp, 16)
                    DataStartAddr = Chr(sdata(j + 3)) &
                        Chr(sdata(j + 4)) &
                        Chr(sdata(j + 5)) &
                        Chr(sdata(j + 6))
                    iParsAddr = iBaseSegmentH + iBaseSegmentL + System.Convert.ToInt32(DataStartAddr, 16)

                    ' For first in-context record, if there is a non-zero start address,
                    ' let the user know they have to set 'RAM Offset' to 'FFFFFFFF'
                    ' for this data to go to address 0x00 in the RAM abstraction model
                    If j = FirstRecPos AndAlso iParsAddr <> 0 AndAlso frmMainMenu.txtIO_Offset.Text = "FFFFFFFF" Then
                        ' Summarize and warn user, to avoid disappointment with results
                        Call NonZeroFileWarning(DataStartAddr)
                        If bNonzeroInputFileCancel Then
                            Return sdata       '======================================
                        End If
                    End If ' end check for non-zero start address in first record
                    ' This is the same rule as the MOS conversion. A lower address writes no
                    ' padding, and its bytes are appended after the previous ones.
                    NumMissingBytes2Fill7 = iParsAddr - LastAddrCntr
                    If NumMissingBytes2Fill7 <> 0 Then
                        ReDim Preserve LoadDataDim7(LoadDataDim7.Length + Math.Max(NumMissingBytes2Fill7, 0))
                        For k = j To (j + NumMissingBytes2Fill7 - 1)
                            ' Pad to current record start address with default value
                            LoadDataDim7(ctr) = MissingVal
                            ctr += 1
                        Next k
                    End If
                    LastAddrCntr = LastAddrCntr + NumMissingBytes2Fill7

                    ' Convert the data bytes of the record
                    For k = j To j + 2 * NumBytesFollowing - 2 Step 2
                        ' k starts at j, so k+9 is the first data character, after ':', count,
                        ' address and type.
                        StrTemp = System.Convert.ToChar(sdata(k + 1 + 2 + StartPos + 2))
                        StrTemp = StrTemp & System.Convert.ToChar(sdata(k + 1 + 2 + StartPos + 2 + 1))
                        LoadDataDim7(ctr) = System.Convert.ToInt32(StrTemp, 16)
                        ' For quick debug only
                        If LoadDataDim7(ctr) = 0 Then k = k
                        ctr += 1
                    Next

                    LastAddrCntr = LastAddrCntr + NumBytesFollowing
                    ' Advance j to the end of the checksum of this record
                    j = j + 2 + StartPos + 2 + 2 * NumBytesFollowing + 2
                    ' A record ending at DataLength-2 leaves one trailing character, so no further
                    ' record can follow.
                    If j = DataLength - 2 Then Exit For
                    ' As in the other loops, j stops just before ':' and the For's Next moves it
                    ' onto it.
                    Do Until Chr(sdata(j + 1)) = ":"
                        'Next Line here
                        If j = DataLength - 2 Then
                            frmXlateFormat.txtStatus.Text = "No Signoff Rcd!"
                            Application.DoEvents()
                            frmMainMenu.wait(1000)
                            Exit For
                        End If
                        j = j + 1
                    Loop
                End If ' end record type check
            Next ' j
        Catch ex As Exception
            Call Beep2()
            If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & vbCrLf & _
                                    "Index out of bounds or Start character ':' not found." & vbCrLf & "Will abort.", CriticalOKOnly, "Intel Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Return sdata    '<==============================================
        End Try

        ctr = ctr - 1
        ReDim Preserve LoadDataDim7(ctr)
        ReDim sdata(ctr)
        For j = 0 To ctr
            sdata(j) = LoadDataDim7(j)
        Next
        Return sdata

    End Function

    Public Function Convert85_TO_16(ByVal sdata As Byte()) As Byte()
        Dim j As Integer
        Dim NumSkipBytes As Integer
        Dim NumBytes As Integer = 0
        Dim StrTemp As String = ""
        Dim expAddr As Integer = 0
        Dim strChkSum As String = ""
        Dim iStartAddr As Integer = 0
        Dim strAddr As String = ""
        Dim SrcLen As Integer = sdata.Length
        Dim LoadDataDim8() As Byte = New Byte(SrcLen) {}
        Dim MissingVal As Integer = 255           ' default empty value is 0xFF
        If frmXlateFormat.rb00.Checked Then MissingVal = 0
        Dim pos As Integer

        Try
            ' Skip leading line feeds and carriage returns
            Do While sdata(j) = &HA OrElse sdata(j) = &HD
                j = j + 1
            Loop

            ' Next character should be ':'
            If Chr(sdata(j)) <> ":" Then
                Call Beep2()
                If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                    strCmdStatus = "Fail"
                Else
                    MsgBox("Source file does not appear to be expected format!" & vbCrLf & "Start character ':' not found." & vbCrLf & "Will abort.", CriticalOKOnly, "Signetics Conversion Error")
                    strCmdStatus = "Not Found"
                End If
                Return sdata    '<==============================================
            End If
        Catch ex As Exception
            Call Beep2()
            If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & vbCrLf & "Start character ':' not found." & vbCrLf & "Will abort.", CriticalOKOnly, "Signetics Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Return sdata    '<==============================================
        End Try

        '**************************************************************************
        '  THE PARSE CODE EXPECTS THE ':' CHAR AT 'J' UPON ENTRY
        '**************************************************************************
        Dim ctr As Integer = 0
        ' The end record is ':' followed by six '0' characters. Each record is ':', 4 address and
        ' 2 count, with data from j+9. This loop has no Catch, so bad hex or a missing end record
        ' raises to the caller.
        Do
            expAddr = iStartAddr
            strAddr = Chr(sdata(j + 1)) & Chr(sdata(j + 2)) & Chr(sdata(j + 3)) & Chr(sdata(j + 4))
            iStartAddr = System.Convert.ToInt32(strAddr, 16)

            ' Warn user about a non-zero start address in the first record
            If ctr = 0 AndAlso iStartAddr <> 0 AndAlso frmMainMenu.txtIO_Offset.Text = "FFFFFFFF" Then
                Call NonZeroFileWarning(strAddr)
                If bNonzeroInputFileCancel Then
                    Return sdata       '======================================
                End If
            End If

            ' Pad any gap between the expected and the actual record address
            If iStartAddr > expAddr + NumBytes Then
                ReDim Preserve LoadDataDim8(LoadDataDim8.Length + iStartAddr - (expAddr + NumBytes))
                For NumSkipBytes = 0 To iStartAddr - (expAddr + NumBytes) - 1
                    LoadDataDim8(ctr + NumSkipBytes) = MissingVal
                Next NumSkipBytes
                ' After the For, NumSkipBytes is one past its last value, which is the number of
                ' padding bytes written.
                ctr = ctr + NumSkipBytes
                expAddr = iStartAddr + NumSkipBytes
            Else
                NumSkipBytes = 0
            End If

            ' Byte count of the record
            StrTemp = Chr(sdata(j + 5)) & Chr(sdata(j + 6))
            NumBytes = System.Convert.ToInt32(StrTemp, 16)

            ' Characters j+7 and j+8 are not read. A count of zero reads no data.
            For pos = j + 9 To j + 9 + 2 * NumBytes - 1 Step 2
                LoadDataDim8(ctr) = System.Convert.ToInt32(Chr(sdata(pos)) & Chr(sdata(pos + 1)), 16)
                ctr = ctr + 1
            Next ' end reading bytes on this line
            ' After Step 2, pos is j+9+2*count, so j lands two characters later, past the two
            ' characters that follow the data.
            j = pos + 2
            ' Skip line feed and carriage return at the end of the line
            Do While sdata(j) = &HA OrElse sdata(j) = &HD
                j = j + 1
            Loop
        Loop Until Chr(sdata(j)) = ":" AndAlso sdata(j + 1) = &H30 AndAlso sdata(j + 2) = &H30 AndAlso sdata(j + 3) = &H30 AndAlso sdata(j + 4) = &H30 AndAlso sdata(j + 5) = &H30 AndAlso sdata(j + 6) = &H30

        ' With nothing written this gives an empty array.
        ReDim Preserve LoadDataDim8(ctr - 1)
        sdata = LoadDataDim8
        Return sdata

    End Function


#End Region


#End Region ' File Format Conversion

End Module
