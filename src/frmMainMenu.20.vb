' Handles a group of main-menu events: saving settings, opening the device finder or hint dialogs,
' limiting several address and size boxes to hexadecimal keystrokes, passing a converted block
' size to the conversion form, and looking up parts by electronic ID. The ID lookup is the main
' path. Double-clicking the ID box clears the result list on frmDevice_ID_Search and closes
' frmDevIDSrch, then runs DevID (or PN2ID when no ID is typed) once for each of four sources in a
' fixed order. DevID loads that source's CSV into a 1-based array, normalises the typed ID, and
' adds each match as a padded text line in the list and as a row in that source's grid on
' frmDevIDSrch. Both forms are shared default instances, so each call adds to what earlier calls
' wrote.
Imports System.IO


Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        SaveSettings()
    End Sub

    ''' <summary>
    ''' UniFamily models are first offered the IC search form through a Yes/No box; in every other
    ''' case the single frmFindDevice instance is restored or opened.
    ''' </summary>
    Public Sub btnFindDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindDevice.Click
        Dim myDialogResult01 As MsgBoxResult

        If bUniFamily Then
            Beep2()
            myDialogResult01 = MsgBox("For UniFamily models a more complete search is available by" & vbCrLf & _
                                      "using the 'Search IC Devices' button on the MainMenu page. " & vbCrLf & vbCrLf & _
                                      "  'Yes'  - switches to that feature now;" & vbCrLf & _
                                      "  'No'  - continues without switching.", QuestionYN, "Alternate Search Window")
            ' 6 is the Yes result. The switch only happens when the finder's part-number box is
            ' blank, so a blank value is what gets copied into txtSrchMfg; with text present, or
            ' on No, control falls through to the ordinary finder below.
            If myDialogResult01 = 6 Then
                'User chooses Yes (=6); 
                If frmFindDevice.txtICPN.Text = "" Or frmFindDevice.txtICPN.Text Is Nothing Then
                    frmUniFamICDetail.txtSrchMfg.Text = frmFindDevice.txtICPN.Text
                    frmUniFamICDetail.Show()
                    Exit Sub
                End If
            End If
        End If

        ' A created handle means the form is already open, possibly minimised, so it is restored
        ' and raised rather than shown again.
        If frmFindDevice.IsHandleCreated Then
            frmFindDevice.WindowState = FormWindowState.Normal
            frmFindDevice.BringToFront()
        Else
            frmFindDevice.Show()
        End If
    End Sub

    ''' <summary>
    ''' The hex value sent to the conversion form comes from the block size only when the word-size
    ''' box contains "Low"; otherwise "0" is sent.
    ''' </summary>
    Private Sub txtBlockSize_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBlockSize.DoubleClick
        'check for limited interface rom size and convert, if necessary. 
        Dim ReadBytes As Integer
        Dim tmpReadAdr As String = "0"
        Dim tmpRdByte As Integer
        Dim modByte As Integer
        Dim ShiftBy As Integer
        Dim BitCount As Integer

        If InStr(txtWordSize.Text, "Low") Then
            If Not LogicDevice Then
                'directly connected memory device: Handle like copy of block
                tmpReadAdr = txtBlockSize.Text ' data is left justified, so format usually same for Bytes, Words, Double Words
            ElseIf InStr(txtWordSize.Text, "Low") <> 0 AndAlso Integer.TryParse(txtBlockSize.Text, BitCount) Then
                'reading a nibble memory limited to 1 interface line.
                ReadBytes = BitCount \ 8 'number of bytes to be returned 
                modByte = BitCount Mod 8
                ' Each whole byte adds 0xFF, and the leftover bits add 2^0 through 2^(modByte-1),
                ' which is 2^modByte - 1. Example: BitCount 12 gives ReadBytes 1 and modByte 4, so
                ' 255 + 15 = 270, shown as "10E".
                tmpRdByte = ReadBytes * &HFF
                If modByte <> 0 Then
                    For ShiftBy = 0 To modByte - 1
                        tmpRdByte = tmpRdByte + 2 ^ ShiftBy
                    Next
                End If
                tmpReadAdr = Hex(tmpRdByte)
            Else
                ' TryParse reads decimal, so a block size containing the letters A-F, which the
                ' KeyPress filter lets through, also ends up here.
                tmpReadAdr = "0" 'error condition. Should cause no difference in result
            End If
        End If
        ' The plain hex box and the checksum box both get the same value before the form is shown.
        frmConversion.txtHex.Text = tmpReadAdr
        frmConversion.txtHex2ChkSm.Text = tmpReadAdr
        frmConversion.Show()
    End Sub

    ''' <summary>
    ''' Stag3000 must match exactly, while Minato can appear anywhere in the model name; each hint
    ''' form opens modally.
    ''' </summary>
    Private Sub btnRS232Hints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRS232Hints.Click
        If strModel = "Stag3000" Then
            frmStag3000_Intf_Hints.ShowDialog()
        ElseIf InStr(strModel, "Minato") Then
            frmMinato_Intf_Hints.ShowDialog()
        Else
            frmInterface_Hints.ShowDialog()
        End If
    End Sub

    Private Sub txtBlockSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBlockSize.KeyPress
        ' Uppercasing first lets a-f through as well as 0-9 and A-F. Backspace is the only other
        ' key accepted, so any other character, control characters included, is discarded with a
        ' beep.
        If Not ("1234567890ABCDEF").Contains(Char.ToUpper(e.KeyChar)) AndAlso e.KeyChar <> vbBack Then
            e.Handled = True
            Beep2()
        End If
    End Sub

    Private Sub txtStartRAMAddr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStartRAMAddr.KeyPress
        ' Same hex-only filter as txtBlockSize.
        If Not ("1234567890ABCDEF").Contains(Char.ToUpper(e.KeyChar)) AndAlso e.KeyChar <> vbBack Then
            e.Handled = True
            Beep2()
        End If
    End Sub

    Private Sub txtStartDevAddr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStartDevAddr.KeyPress
        ' Same hex-only filter as txtBlockSize.
        If Not ("1234567890ABCDEF").Contains(Char.ToUpper(e.KeyChar)) AndAlso e.KeyChar <> vbBack Then
            e.Handled = True
            Beep2()
        End If
    End Sub

    Private Sub txtIO_Offset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIO_Offset.KeyPress
        ' Same hex-only filter as txtBlockSize.
        If Not ("1234567890ABCDEF").Contains(Char.ToUpper(e.KeyChar)) AndAlso e.KeyChar <> vbBack Then
            e.Handled = True
            Beep2()
        End If
    End Sub

    ''' <summary>
    ''' For Stag3000 and Digelec804-5 the electronic-ID lookup is skipped entirely.
    ''' </summary>
    Private Sub txtDevID_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDevID.DoubleClick
        If strModel = "Stag3000" Or strModel = "Digelec804-5" Then
            Exit Sub
        End If

        Dim strSrchID As String
        frmDevice_ID_Search.lstChipID.Items.Clear()
        ' Closing the shared detail form disposes it, so the next reference in DevID gets a new
        ' default instance with empty grids; DoEvents lets the close finish before the list form
        ' is shown.
        frmDevIDSrch.Close()

        Application.DoEvents()

        frmDevice_ID_Search.Show()

        ' Only the first 11 characters go into the heading line; DevID reads txtDevID itself and
        ' does its own trimming.
        If Len(txtDevID.Text) > 11 Then
            strSrchID = Mid(txtDevID.Text, 1, 11)
        Else
            strSrchID = txtDevID.Text
        End If

        '  WRITES TO FORM #1: With  frmDevice_ID_Search.lstChipId.Items

        If txtDevID.Text = "" Or txtDevID.Text = "DevID" Then
            ' An empty box or the text "DevID" switches to a part-number search. Both branches
            ' query the four sources in the same order, with a blank entry between them.
            frmDevice_ID_Search.lstChipID.Items.Add("Elect_IDs of parts like '" & txtPartNumber.Text & "'")
            PN2ID("2900")
            frmDevice_ID_Search.lstChipID.Items.Add(vbCrLf)
            PN2ID("PSX500")
            frmDevice_ID_Search.lstChipID.Items.Add(vbCrLf)
            PN2ID("GQ-4X")
            frmDevice_ID_Search.lstChipID.Items.Add(vbCrLf)
            PN2ID("212")
        Else
            frmDevice_ID_Search.lstChipID.Items.Add("Parts with Electronic IDs matching '" & strSrchID & "'")
            DevID("2900")
            frmDevice_ID_Search.lstChipID.Items.Add(vbCrLf)
            DevID("PSX500")
            frmDevice_ID_Search.lstChipID.Items.Add(vbCrLf)
            DevID("GQ-4X")
            frmDevice_ID_Search.lstChipID.Items.Add(vbCrLf)
            DevID("212")
        End If
    End Sub

    ''' <summary>
    ''' Searches one source's CSV for rows whose electronic-ID column resembles the typed ID. The If
    ''' chain sets the file name and the 1-based column numbers, and intField2ndName is also the
    ''' highest column the array holds. Any other source leaves strFile empty, so reading the file
    ''' throws, the outer Catch shows the error box and the method returns.
    ''' </summary>
    Private Sub DevID(ByVal strSource As String)
        Dim ConvData(1, 5) As String
        Dim strFile As String = ""
        Dim intFieldEID As Integer
        Dim intFieldName As Integer
        Dim intField2ndName As Integer
        Dim intFieldType As Integer
        Dim EQ_Lenx As Boolean
        Dim lineNum As Integer
        Dim large As Integer
        Dim count As Integer
        Dim dataString As String = ""
        Dim tmpcount As Integer
        Dim tmpLength As Integer
        Dim chipID As String = ""
        Dim desc As String
        Dim fields() As String
        Dim field As String

        ' Check device ID string
        If strSource = "PSX500" Then
            strFile = "PSX500-Ver4_1-Device_Upload.csv"
            intFieldEID = &H5
            intFieldType = &H3
            intFieldName = &H2
            intField2ndName = &H5
        ElseIf strSource = "2900" Then
            strFile = "29_39 Ver9.5_Upload.csv"
            intFieldEID = &H5
            intFieldType = &H3
            intFieldName = &H2
            intField2ndName = &H5
        ElseIf strSource = "GQ-4X" Then
            strFile = "GQ-4X-Ver6_38_ChipID.csv"
            intFieldEID = &H7
            intFieldType = &H4
            intFieldName = &H2
            intField2ndName = &H8
        ElseIf strSource = "212" Then
            strFile = "212-V5.3-Mem-upload.csv"
            intFieldEID = &H5
            intFieldType = &H3
            intFieldName = &H2
            intField2ndName = &H5
        End If

        Dim strDevName As String = ""
        Dim strDevName2 As String = ""
        Try
            Dim arrLines As String() = File.ReadAllLines(strFile)
            large = arrLines.Length
            ' ReadAllLines is used only to size the array. Rows and columns are both filled from
            ' index 1, so a file of large lines fits rows 1 to large. A record with more fields
            ' than intField2ndName runs out of range; the inner Catch does not handle that, so the
            ' outer Catch abandons this source.
            ReDim ConvData(large, intField2ndName)
            Using reader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFile)
                reader.TextFieldType = FileIO.FieldType.Delimited
                reader.SetDelimiters(",")
                reader.HasFieldsEnclosedInQuotes = True ' XIX USBs otherwise generates a #1 bad file message (extra field)

                lineNum = 1
                count = 1

                Do Until reader.EndOfData
                    Try
                        fields = reader.ReadFields
                        For Each field In fields
                            ConvData(lineNum, count) = field
                            ' Only the third field has its quotes removed, whichever column
                            ' intFieldType names for this source.
                            If count = 3 Then 'Remove quotes in Type field
                                ConvData(lineNum, count) = Replace(ConvData(lineNum, count), """", "")
                            End If
                            count = count + 1
                        Next

                        lineNum = lineNum + 1
                        count = 1

                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' A malformed record is reported and skipped. lineNum does not advance, so
                        ' the next good record takes its row.
                        Beep2()
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.", InfoOKOnly)
                    End Try
                Loop
            End Using

        Catch ex As Exception
            Beep2()
            MsgBox("Error reading IC part numbers File: " & strFile & vbCrLf & "Will abort!", CriticalOKOnly, "Part Number File Error")
            chipID = ""
            Exit Sub
        End Try

        desc = ""
        chipID = ""

        tmpLength = Len(txtDevID.Text)
        ' An 8-character ID with four leading zeros starts with its last four digits, and the loop
        ' below still appends the whole ID. Example: "0000ABCD" becomes "ABCD0000ABCD", is cut to
        ' "ABCD0000", and then loses its trailing "0000" to give "ABCD".
        If tmpLength = 8 And Strings.Left(txtDevID.Text, 4) = "0000" Then
            chipID = Strings.Right(txtDevID.Text, 4)
        End If

        'search DB for user text match
        For tmpcount = 1 To tmpLength
            ' Spaces are dropped so that an ID typed as separate bytes, such as "C2 20 15", is
            ' compared as "C22015".
            If Mid(txtDevID.Text, tmpcount, 1) <> " " Then
                chipID &= Mid(txtDevID.Text, tmpcount, 1)
            End If
        Next

        ' The ID is kept to at most 8 characters, then loses a trailing FFFF, a trailing FF, a
        ' trailing 0000 and a leading 0000, in that order. Example: "EF4017FF" loses its FF to
        ' give "EF4017".
        If Len(chipID) > 8 Then chipID = Mid(chipID, 1, 8)
        If Strings.Right(chipID, 4) = "FFFF" Then chipID = Strings.Left(chipID, Len(chipID) - 4)
        If Strings.Right(chipID, 2) = "FF" Then chipID = Strings.Left(chipID, Len(chipID) - 2)
        If Strings.Right(chipID, 4) = "0000" Then chipID = Strings.Left(chipID, Len(chipID) - 4)
        If Strings.Left(chipID, 4) = "0000" Then chipID = Strings.Right(chipID, Len(chipID) - 4)

        ' The heading's ID column is padded to the width of the ID; an ID shorter than four
        ' characters is appended to "E_ID" instead.
        If Len(chipID) < 4 Then
            dataString = "E_ID" & chipID
        Else
            dataString = "E_ID" & StrDup(Len(chipID) - 4, " ")
        End If
        If strFile = "PSX500-Ver4_1-Device_Upload.csv" Or strFile = "212-V5.3-Mem-upload.csv" Then
            frmDevice_ID_Search.lstChipID.Items.Add("*Mostly from " & strFile & ":")
            frmDevice_ID_Search.lstChipID.Items.Add(dataString & " - Mfg        - Mfg P/N            - Fam/Pin")
        Else
            frmDevice_ID_Search.lstChipID.Items.Add("*From " & strFile & ":")
            frmDevice_ID_Search.lstChipID.Items.Add(dataString & " - Mfg        - Mfg P/N            - Type")
        End If

        'search DB for ID Match
        For count = 1 To large
            ' Match tests run in order: the whole ID, its first 6 characters, its first 4, the
            ' last 4 characters of both, then the file ID starting or ending with the typed one. A
            ' prefix match shortens chipID itself, so every later row, the grid rows and the text
            ' box on frmDevIDSrch all use the shorter ID.
            EQ_Lenx = False
            If ConvData(count, intFieldEID) = Mid(chipID, 1, Len(chipID)) Then
                EQ_Lenx = True
                desc = Mid(chipID, 1, 8) & " - "
                chipID = Mid(chipID, 1, 8)
            ElseIf ConvData(count, intFieldEID) = Mid(chipID, 1, 6) Then
                EQ_Lenx = True
                desc = Mid(chipID, 1, 6) & " - "
                chipID = Mid(chipID, 1, 6)
            ElseIf ConvData(count, intFieldEID) = Mid(chipID, 1, 4) Then
                EQ_Lenx = True
                desc = Mid(chipID, 1, 4) & " - "
                chipID = Mid(chipID, 1, 4)
            ElseIf Strings.Right(ConvData(count, intFieldEID), 4) = Strings.Right(chipID, 4) Then
                EQ_Lenx = True
                desc = chipID & " - "
            ElseIf Strings.Right(ConvData(count, intFieldEID), Len(chipID)) = chipID OrElse _
                Strings.Left(ConvData(count, intFieldEID), Len(chipID)) = chipID Then
                EQ_Lenx = True
                desc = ConvData(count, intFieldEID) & " - "
            End If

            If EQ_Lenx Then
                'Searches for MFG and PART #
                strDevName = " "
                strDevName2 = " "
                ' Padding lines up the list. A name under 10 characters gets spaces plus " - ",
                ' and a type under 18 characters gets spaces plus " - "; longer values get a
                ' single space and no dash. The type is cut to 20 characters, and the column after
                ' it ends the line. Example: the name "Atmel" is followed by five spaces and " -
                ' ".
                If Len(ConvData(count, intFieldName)) < 10 Then strDevName2 = Space(10 - Len(ConvData(count, intFieldName))) & " - "
                If Len(ConvData(count, intFieldType)) < 18 Then strDevName = Space(18 - Len(ConvData(count, intFieldType))) & " - "
                desc = desc & ConvData(count, intFieldName) & strDevName2 & Mid(ConvData(count, intFieldType), 1, 20) & strDevName & ConvData(count, intFieldType + 1)
                frmDevice_ID_Search.lstChipID.Items.Add(desc)

                ' PSX500 and 212 rows show the file's own ID, while 2900 and GQ-4X rows show the
                ' possibly shortened chipID.
                If strFile = "PSX500-Ver4_1-Device_Upload.csv" Then
                    frmDevIDSrch.dgvPSX500.Rows.Add(New String() {ConvData(count, intFieldEID), ConvData(count, intFieldName), ConvData(count, intFieldType), ConvData(count, intFieldType + 1)})
                ElseIf strFile = "29_39 Ver9.5_Upload.csv" Then
                    frmDevIDSrch.dgvUniFamily.Rows.Add(New String() {chipID, ConvData(count, intFieldName), ConvData(count, intFieldType), ConvData(count, intFieldType + 1)})
                ElseIf strFile = "GQ-4X-Ver6_38_ChipID.csv" Then
                    frmDevIDSrch.dgvGQ4X.Rows.Add(New String() {chipID, ConvData(count, intFieldName), ConvData(count, intFieldType), ConvData(count, intFieldType + 1)})
                ElseIf strFile = "212-V5.3-Mem-upload.csv" Then
                    frmDevIDSrch.dgv212.Rows.Add(New String() {ConvData(count, intFieldEID), ConvData(count, intFieldName), ConvData(count, intFieldType), ConvData(count, intFieldType + 1)})
                End If

            End If
        Next
        '   WRITES TO FORM #2: With  frmDevIDSrch            (details list on 2nd form)
        frmDevIDSrch.Label1.Text = "P/Ns with Elect ID like:"
        ' These settings are repeated on each of the four calls, so the text box ends up with the
        ' chipID of the last source searched. This method fills frmDevIDSrch but never shows it.
        frmDevIDSrch.txtpartNumber.Text = chipID
        frmDevIDSrch.dgvUniFamily.Columns(0).HeaderCell.Value = "Find EID"
        frmDevIDSrch.dgvUniFamily.Columns(3).HeaderCell.Value = "Fam/Pin"
        frmDevIDSrch.dgvPSX500.Columns(0).HeaderCell.Value = "Find EID"
        frmDevIDSrch.dgvPSX500.Columns(3).HeaderCell.Value = "Fam/Pin"
        frmDevIDSrch.dgv212.Columns(0).HeaderCell.Value = "Find EID"
        frmDevIDSrch.dgv212.Columns(3).HeaderCell.Value = "Fam/Pin"
        frmDevIDSrch.dgvGQ4X.Columns(0).HeaderCell.Value = "Find EID"
        frmDevIDSrch.dgvGQ4X.Columns(3).HeaderCell.Value = "Type"
        Beep2()
        ' desc is set only on a match, so an empty desc means this source had no hits.
        If desc = "" Then
            frmDevice_ID_Search.lstChipID.Items.Add("   (Not found!)")
        End If
    End Sub

End Class
