' Sends programmer settings over the serial link and looks up a part's electronic IDs in CSV
' tables. SendBlockSize and sendchkID put a model-specific command into the shared strCmd and pass
' it to Send_CommPort. Each then reads strCmdStatus to report failure, so callers learn the
' outcome from that field. PN2ID reads the CSV chosen by its source name into a 1-based 2-D array
' and matches the selected part number against the manufacturer P/N column. It adds each hit to
' the list box on frmDevice_ID_Search and to a per-source grid on frmDevIDSrch. Two handlers
' toggle the buttons and open a helper form chosen by LogicDevice.
Imports System.IO

Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the block size, in bytes as hex text, to the programmer, scaled for word width and,
    ''' when bFullSet is True, for the set count on set-based models.
    ''' </summary>
    Public Sub SendBlockSize(ByVal bFullSet As Boolean)

        Dim lngBlockSize As Long
        Dim lngStartRAMaddress As Long
        Dim strSendAddress As String

        ' These models take no block-size command, and the return leaves strCmdStatus as it was.
        If strModel = "Minato1866" Or strModel = "Minato1890A" Or InStr(strModel, "XPRO1") <> 0 Then Exit Sub

        ' An empty box is the only case that sets strCmdStatus to "Fail" before anything is sent.
        If txtBlockSize.Text = "" Then
            Beep2()
            MsgBox("Must set Block Size!", CriticalOKOnly)
            strCmdStatus = "Fail"
            Exit Sub
        Else
            ' Both boxes are read as hexadecimal, so "400" means 1024 bytes. A non-hex block size
            ' throws; an empty start address counts as 0.
            lngBlockSize = Convert.ToInt32(txtBlockSize.Text, 16)
            lngStartRAMaddress = Val("&H" & txtStartRAMAddr.Text)

            If strModel <> "1Pak" And strModel <> "Model 60" Then
                ' Wide words scale the byte count: with intWordSize 16 and block "400", the size
                ' 1024 becomes 1024 * 2 = 2048.
                If intWordSize > 8 Then lngBlockSize = lngBlockSize * CLng(intWordSize / 8)
            End If
            If strModel = "280" Or strModel = "288" Or _
               strModel = "Series 1000" Or strModel = "PSX500/1000" Then
                If bFullSet = True Then
                    ' With 3 sets and a block of &H800, the full set is &H1800.
                    lngBlockSize = CLng(numSetSize.Value) * lngBlockSize
                End If
            End If
            ' Hex gives uppercase digits with no prefix and no padding, so 2048 becomes "800".
            strSendAddress = Hex(lngBlockSize)
            If strModel <> "Stag3000" And strModel <> "Minato1866" And _
            strModel <> "Minato1890A" And strModel <> "Digelec804-5" Then
                strCmd = strSendAddress & ";"
            ElseIf strModel = "Digelec804-5" Then
                ' This model wants at least four digits, so &H400 is sent as "0400;".
                strCmd = strSendAddress.PadLeft(4, "0"c) & ";"
            ElseIf strModel = "Stag3000" Then
                ' Stag3000 takes the last address instead of a size, with no semicolon: start
                ' &H1000 and size &H400 give "SE13FF".
                strCmd = "SE" & Hex((lngBlockSize - 1) + lngStartRAMaddress)
            End If

            Send_CommPort(strCmd, "Short")

            ' Both branches return, so the outcome is known only through strCmdStatus.
            If strCmdStatus = "Fail" Then
                Beep2()
                MsgBox("Setting Block Size failed. Will Abort!", CriticalOKOnly)
                Exit Sub
            Else
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns the programmer's electronic ID check on or off to match chkIDChk, using a command code
    ''' that depends on the model family.
    ''' </summary>
    Public Sub sendchkID()

        If LogicDevice = True Then Exit Sub
        ' Only the listed UniPak, Series 22 and PSX/Series 1000 models get this command, and logic
        ' devices never do.
        If Not (strModel = "UniPak" Or strModel = "Series 22" Or strModel = "UniPak2" Or strModel = "UniPak2B" Or _
           strModel = "PSX500/1000" Or strModel = "Series 1000") Or _
           strModel = "Minato1866" Or strModel = "Minato1890A" Then Exit Sub

        ' Checked and unchecked codes come in pairs per family: BD]/BC], 125]/225] and 103]/003].
        If chkIDChk.Checked = True Then
            If strModel = "Model 60" Or strModel = "Series 22" Or strModel = "UniPak2" Or strModel = "UniPak2B" Then
                strCmd = "BD]"
            ElseIf strModel = "PSX500/1000" Or strModel = "Series 1000" Then
                strCmd = "125]"
            ElseIf bUniFamily Then
                strCmd = "103]"
            End If
        Else
            If strModel = "Model 60" Or strModel = "Series 22" Or strModel = "UniPak2" Or strModel = "UniPak2B" Then
                strCmd = "BC]"
            ElseIf strModel = "PSX500/1000" Or strModel = "Series 1000" Then
                strCmd = "225]"
            ElseIf bUniFamily Then
                strCmd = "003]"
            End If

        End If

        Send_CommPort(strCmd, "Short")

        If strCmdStatus = "Fail" Then
            Beep2()
            MsgBox("Sending Electronic ID check failed. Will Abort!", CriticalOKOnly)
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub



    ''' <summary>
    ''' Lists the electronic IDs of every table row whose manufacturer P/N contains the selected
    ''' part number, reading the table named by strSource.
    ''' </summary>
    Private Sub PN2ID(ByVal strSource As String)

        Dim strAllIDs(,) As String
        Dim strEachID() As String
        Dim intCount As Integer
        Dim x As Integer
        Dim iECID As Integer
        Dim iPN As Integer
        Dim iMfgPN As Integer

        Dim strCSVfilename As String
        Dim iRow As Integer
        Dim iCol As Integer

        Dim strFoundText As String
        Dim strLine As String()
        Dim strPartNumber As String
        Dim field As String

        If txtPartNumber.Text = "" Then
            Beep2()
            MsgBox("There must be an IC P/N selected using '3. Select IC Device'")
            Exit Sub
        End If

        strPartNumber = txtPartNumber.Text
        strFoundText = ""
        ' Placeholder only; the array is resized once the file's line count is known.
        ReDim strAllIDs(1, 5)
        strCSVfilename = ""

        ' Each source has its own column layout: iECID is the ID column, iMfgPN the manufacturer
        ' P/N column and iCol the column count used to size the array. For GQ-4X, eight columns
        ' are allocated and the ID sits in column 7.
        If strSource = "PSX500" Then
            strCSVfilename = "PSX500-Ver4_1-Device_Upload.csv"
            iECID = 5
            iMfgPN = 3
            iPN = 4
            iCol = 5
        ElseIf strSource = "2900" Then
            strCSVfilename = "29_39 Ver9.5_Upload.csv"
            iECID = 5
            iMfgPN = 3
            iPN = 4
            iCol = 5
        ElseIf strSource = "GQ-4X" Then
            strCSVfilename = "GQ-4X-Ver6_38_ChipID.csv"
            iECID = 7
            iMfgPN = 4
            iPN = 5
            iCol = 8
        ElseIf strSource = "212" Then
            strCSVfilename = "212-V5.3-Mem-upload.csv"
            iECID = 5
            iMfgPN = 3
            iPN = 4
            iCol = 5
        End If

        Try
            ' strSource must match one of the four names above, or the file name stays empty.
            strLine = System.IO.File.ReadAllLines(strCSVfilename)
            ' ReadAllLines is used only to count lines, so the array gets one row per line, filled
            ' from index 1.
            intCount = strLine.Length
            ReDim strAllIDs(intCount, iCol)
            ' Open file.
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(strCSVfilename)
                ' Specify the field type.
                parser.TextFieldType = FileIO.FieldType.Delimited
                ' Specify that the fields are delimited by commas.
                parser.SetDelimiters(",")
                ' Quoted fields may contain commas without being split.
                parser.HasFieldsEnclosedInQuotes = True
                iRow = 1
                ' iCol is now reused as the 1-based field cursor, so the column count above served
                ' only to size the array.
                iCol = 1

                While Not parser.EndOfData
                    ' Try to read each line.
                    Try
                        ' Read each line as an array of fields.
                        strEachID = parser.ReadFields()
                        For Each field In strEachID
                            strAllIDs(iRow, iCol) = field
                            ' Column 3 has embedded quote characters removed before matching.
                            If iCol = 3 Then strAllIDs(iRow, iCol) = Replace(strAllIDs(iRow, iCol), """", "")
                            iCol = iCol + 1
                        Next ' Loop over all fields on the line.
                        ' A row is used only when ReadFields succeeds, so skipped lines leave
                        ' empty rows at the end.
                        iRow = iRow + 1 'Do next line of file
                        iCol = 1
                    Catch exError As FileIO.MalformedLineException
                        'If it failed
                        Beep2()

                        MsgBox("Line " & exError.Message & "is not valid and will be skipped.", InfoOKOnly)
                        ' Report to user that the line was
                        ' invalid but continue parsing.
                    End Try
                End While
            End Using
        Catch ex As Exception
            Beep2()
            MsgBox("Error reading IC part numbers File: " & strCSVfilename & vbCrLf & "Will abort!", CriticalOKOnly, "Error Part Number File")

            ' Any read or parse failure other than a malformed line ends the search before
            ' anything is listed.
            strPartNumber = ""

            Exit Sub
        End Try
        ' The first list entry names the file the IDs came from.
        If strCSVfilename = "PSX500-Ver4_1-Device_Upload.csv" Then
            frmDevice_ID_Search.lstChipID.Items.Add("*Mostly from " & strCSVfilename & ":")
        ElseIf strCSVfilename = "29_39 Ver9.5_Upload.csv" Then
            frmDevice_ID_Search.lstChipID.Items.Add("*From " & strCSVfilename & ":")
        ElseIf strCSVfilename = "GQ-4X-Ver6_38_ChipID.csv" Then
            frmDevice_ID_Search.lstChipID.Items.Add("*From " & strCSVfilename & ":")
        ElseIf strCSVfilename = "212-V5.3-Mem-upload.csv" Then
            frmDevice_ID_Search.lstChipID.Items.Add("*From " & strCSVfilename & ":")
        End If
        ' A wider header is used for part numbers over 8 characters so the tab-separated columns
        ' line up.
        If Len(strPartNumber) > 8 Then
            frmDevice_ID_Search.lstChipID.Items.Add("Find P/N       - Mfg           - Mfg P/N    - Elect ID")
        Else
            frmDevice_ID_Search.lstChipID.Items.Add("Find P/N   - Mfg           - Mfg P/N    - Elect ID")
        End If
        x = 1
        ' Rows left empty by skipped lines never match, because InStr on Nothing returns 0.
        For iRow = 1 To intCount
            ' This is a substring test, so "27C256" matches "M27C256B".
            If InStr(strAllIDs(iRow, iMfgPN), strPartNumber) <> 0 Then
                ' Rows whose ID is "0000" or "XXXX" are left out.
                If strAllIDs(iRow, iECID) <> "0000" And strAllIDs(iRow, iECID) <> "XXXX" Then
                    ' Short manufacturer names get an extra tab to keep the next column aligned.
                    If Len(strAllIDs(iRow, 2)) < 5 Then
                        strFoundText = strPartNumber & vbTab & " - " & strAllIDs(iRow, 2) & vbTab & vbTab & " - "
                    Else
                        strFoundText = strPartNumber & vbTab & " - " & strAllIDs(iRow, 2) & vbTab & " - "
                    End If
                    ' The P/N column is fixed at 10 characters: longer names are cut, and
                    ' "AM27C256" gets two spaces of padding.
                    If Len(strAllIDs(iRow, iMfgPN)) > 10 Then
                        strFoundText = strFoundText & Mid(strAllIDs(iRow, iMfgPN), 1, 10) & " - " & strAllIDs(iRow, iECID)
                    Else
                        strFoundText = strFoundText & strAllIDs(iRow, iMfgPN) & Space(10 - Len(strAllIDs(iRow, iMfgPN))) & " - " & strAllIDs(iRow, iECID)
                    End If
                    frmDevice_ID_Search.lstChipID.Items.Add(strFoundText)
                    ' Each hit also goes to the grid for its source, and the quantity box is
                    ' rewritten with the running count x, so it ends at the total.
                    If strCSVfilename = "PSX500-Ver4_1-Device_Upload.csv" Then
                        frmDevIDSrch.dgvPSX500.Rows.Add(New String() {strPartNumber, strAllIDs(iRow, 2), strAllIDs(iRow, iMfgPN), strAllIDs(iRow, iECID)})
                        frmDevIDSrch.txtPSX500Qty.Text = x
                    ElseIf strCSVfilename = "29_39 Ver9.5_Upload.csv" Then
                        frmDevIDSrch.dgvUniFamily.Rows.Add(New String() {strPartNumber, strAllIDs(iRow, 2), strAllIDs(iRow, iMfgPN), strAllIDs(iRow, iECID)})
                        frmDevIDSrch.txtUniFamilyQty.Text = x
                    ElseIf strCSVfilename = "GQ-4X-Ver6_38_ChipID.csv" Then
                        frmDevIDSrch.dgvGQ4X.Rows.Add(New String() {strPartNumber, strAllIDs(iRow, 2), strAllIDs(iRow, iMfgPN), strAllIDs(iRow, iECID)})
                        frmDevIDSrch.txtGQ4XQty.Text = x
                    ElseIf strCSVfilename = "212-V5.3-Mem-upload.csv" Then
                        frmDevIDSrch.dgv212.Rows.Add(New String() {strPartNumber, strAllIDs(iRow, 2), strAllIDs(iRow, iMfgPN), strAllIDs(iRow, iECID)})
                        frmDevIDSrch.txt212Qty.Text = x
                    End If
                    x = x + 1
                End If
            End If
        Next
        Beep2()

        frmDevIDSrch.Label1.Text = "Elect ID's of P/Ns like:"
        frmDevIDSrch.txtpartNumber.Text = txtPartNumber.Text

        ' All four grids get their headers whichever source was searched.
        frmDevIDSrch.dgvUniFamily.Columns(0).HeaderCell.Value = "Find P/N"
        frmDevIDSrch.dgvUniFamily.Columns(3).HeaderCell.Value = "Elect ID"

        frmDevIDSrch.dgvPSX500.Columns(0).HeaderCell.Value = "Find P/N"
        frmDevIDSrch.dgvPSX500.Columns(3).HeaderCell.Value = "Elect ID"

        frmDevIDSrch.dgv212.Columns(0).HeaderCell.Value = "Find P/N"
        frmDevIDSrch.dgv212.Columns(3).HeaderCell.Value = "Elect ID"

        frmDevIDSrch.dgvGQ4X.Columns(0).HeaderCell.Value = "Find P/N"
        frmDevIDSrch.dgvGQ4X.Columns(3).HeaderCell.Value = "Elect ID"

        ' strFoundText is set only on a hit, so an empty value means no row qualified.
        If strFoundText = "" Then
            frmDevice_ID_Search.lstChipID.Items.Add("    Not found!")
        End If

    End Sub


    ''' <summary>
    ''' The enabled state is passed as the text "True" or "False".
    ''' </summary>
    Private Sub chkEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnable.CheckedChanged
        If chkEnable.Checked = True Then
            EnableDisableButtons("True")
        Else
            EnableDisableButtons("False")
        End If

    End Sub
    Private Sub btnTip_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTip.Click
        ' Logic devices open the PAL-to-GAL form; other devices open the image-split form.
        If LogicDevice = False Then
            frmSplitImage.Show()
        Else
            frmPAL_to_GAL.Show()
        End If
    End Sub
End Class
