' Converts a chip-image file from one data format to another in two stages. First, a source
' converter in ModConvFmts turns the loaded bytes into the intermediate format the code calls
' Absolute Binary (the "16" format). Then a copy converter turns that data into the chosen output.
' The checked radio buttons in grpSource and grpConvert choose the two converters. The raw bytes,
' the intermediate data and the output stay in fields so Save, the external viewers and Reverse
' Convert can reuse them. Check_Source_Selected must load a file before Convert runs, and Convert
' must succeed before Save or Reverse Convert.
Partial Public Class frmXlateFormat
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' srcdata holds the bytes read from the source file, or the previous output during a reverse
    ''' conversion. srcdata16 holds the intermediate data made from it, and copydata holds the
    ''' converted result that Save writes.
    ''' </summary>
    Private srcdata(), srcdata16(), copydata() As Byte
    Private b16ConvDone As Boolean = False
    Private intsrcdata16SumChk As Integer = 0
    Private srcdata16SumChk As String = ""
    ''' <summary>
    ''' Captured when the form instance is created. Every conversion writes it back to the main menu
    ''' at ConvertEnd, so the main menu's checksum box ends each conversion showing this value.
    ''' </summary>
    Private MenuSumChk As String = frmMainMenu.txtFileCS.Text
    Private strSourceFormat As String = ""
    ''' <summary>
    ''' Set only by btnRevCnvt_Click. It tells btnConvert_Click to keep the srcdata already in
    ''' memory instead of rereading the source file, and Convert clears it again.
    ''' </summary>
    Private bRevChk As Boolean = False
    ''' <summary>
    ''' Length of the intermediate data right after the source conversion, before the optional 4-bit
    ''' step. The save-name logic uses it to choose between suffixes for large files.
    ''' </summary>
    Private intsrcdata16 As Integer = 0
    ''' <summary>
    ''' Code of the last output format. btnSaveCopy_Click adds 100 to it to choose the save dialog
    ''' filter. rbCopy87 stores 82 here and rbCopyA stores 0.
    ''' </summary>
    Private intConvertedFmt As Integer

    Private Sub frmXlateFormat_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        ' The designer's Visible setting of btnRevCnvt decides whether the reverse-conversion
        ' extras appear. lblSpaceReserved takes their place when they are hidden.
        rbSRC15.Visible = btnRevCnvt.Visible
        Label13.Visible = btnRevCnvt.Visible
        Label14.Visible = btnRevCnvt.Visible
        txtConvCRC32B.Visible = btnRevCnvt.Visible
        txtInitialCRC32B.Visible = btnRevCnvt.Visible
        btnDragFromMainMenu.Visible = btnRevCnvt.Visible
        lblSpaceReserved.Visible = Not btnRevCnvt.Visible
        ' Reverse Convert stays off until a conversion has finished.
        btnRevCnvt.Enabled = False

        ' A file name already held in the shared strFileName is loaded at once, so Convert can run
        ' without browsing.
        If Not strFileName = "" Then
            txtSourceFile.Text = strFileName
            Check_Source_Selected()
        End If

        bDoNotShowXlateLimitations = True
        If bDoNotShowXlateLimitations = False Then
            Beep2()
            Dim response As DialogResult = myMsgBox.Show _
              ("*Translations observe embedded addresses in" & vbCrLf & _
               "   INTEL, MOS, MOTOROLA, TEKTONIX, & TI." & vbCrLf & _
               "Data bytes not explicitly included will be given 'FF' or '00' values." & vbCrLf & vbCrLf & _
               "Addresses in other Source Files are ignored!" & vbCrLf & _
               Chr(149) & " Start address is assumed 0x00, and" & vbCrLf & _
               Chr(149) & " Data is assumed contiguous (no gaps). Common for images of ICs.", _
               "Source File Addresses", myMsgBox.Buttons.OK, _
               myMsgBox.Icon.Information, _
               "Inhibit this notice until next time PL2260+ is launched.", _
               bDoNotShowXlateLimitations)
            bDoNotShowXlateLimitations = True
        End If

        ' Every radio button in both groups shares BR_Checkedchanged, which enables the gaps and
        ' record groups and disables Save.
        For Each C As Control In grpSource.Controls
            If TypeOf C Is RadioButton Then
                Dim RB As RadioButton = DirectCast(C, RadioButton)
                AddHandler RB.CheckedChanged, AddressOf BR_Checkedchanged
            End If
        Next

        For Each C As Control In grpConvert.Controls
            If TypeOf C Is RadioButton Then
                Dim RB As RadioButton = DirectCast(C, RadioButton)
                AddHandler RB.CheckedChanged, AddressOf BR_Checkedchanged
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs both for the button and from btnRevCnvt_Click. The steps are: load the source, source
    ''' format to intermediate data, checksums, record-size check, intermediate data to output
    ''' format, then the ConvertEnd steps. The ConvertEnd steps restore the menu checksum and the
    ''' cursor, update Reverse Convert, open the viewers and set Save.
    ''' </summary>
    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click

        btn = Nothing
        ' A normal click rereads the file named in txtSourceFile. A reverse conversion keeps
        ' srcdata, which btnRevCnvt_Click has filled with the previous output.
        If bRevChk = False Then
            Check_Source_Selected()
        End If
        bRevChk = False
        ' Check_Source_Selected clears srcdata when there is no file name or the file can't be
        ' read, so the conversion stops here.
        If srcdata Is Nothing Then Exit Sub

        ' This local is used only as a found/not-found flag. It is cleared again further down.
        Dim strSourceFormat As String = "No Source"
        For Each btnSource As RadioButton In grpSource.Controls.OfType(Of RadioButton)()
            If btnSource.Checked Then
                strSourceFormat = "Selected"
                Exit For
            End If
        Next
        If strSourceFormat = "No Source" Then
            Beep2()
            MsgBox("Source type must be selected, Will abort.",
                    CriticalOKOnly, "Source Type Error")
            Exit Sub
        End If

        ' These pairs count as the same format.
        If (rbSrc10.Checked = True And rbCopy10.Checked = True) Or _
            (rbSrc16.Checked = True And rbCopy16.Checked = True) Or _
            (rbSrc82.Checked = True And rbCopy87.Checked = True) Or _
            (rbSrc83.Checked = True And rbCopy83.Checked = True) Or _
            (rbSrc81.Checked = True And rbCopy81.Checked = True) Or _
            (rbSrc86.Checked = True And rbCopy86.Checked = True) Or _
            (rbSRC15.Checked = True And rbCopy15.Checked = True) Or _
            (rbSrc85.Checked = True And rbCopy85.Checked = True) Then

            Beep2()
            MsgBox("Source and Copy formats the same. Will abort.", CriticalOKOnly, _
                   "File Types Same")

            Exit Sub
        End If

        ' This value is replaced by the intermediate data's length before the size limits are
        ' checked.
        Dim intsrcdatalen As Integer = srcdata.Length
        Dim bSuccess As Boolean
        ' Clear form text...
        strSourceFormat = ""
        txtSumChk.Text = "SumChk"
        txtCRC32.Text = "CRC32B"
        txtXOR.Text = "XOR"
        txtFlukeSig.Text = "FlkSig"
        txtCopyFileLength.Text = ""
        txtStatus.Text = "Converting..."
        btnSaveCopy.Enabled = False

        txtStatus.Text = ""
        Application.DoEvents()

        ' CRC32B of the raw input, shown as eight hex digits. For example, a checksum of &H1A2B
        ' gives "1A2B", padded to "00001A2B", and displayed as "0x00001A2B".
        txtInitialCRC32B.Text = Microsoft.VisualBasic.Right(Hex(Crc32B.ComputeChecksum(srcdata)), 8)
        txtInitialCRC32B.Text = txtInitialCRC32B.Text.PadLeft(8, "0"c)

        txtInitialCRC32B.Text = "0x" + txtInitialCRC32B.Text

        Try
            ' Every source format except 16 first passes through Remove_LeadingEndingChars. For
            ' the 16 source, srcdata16 refers to the same array as srcdata.
            If rbSrc16.Checked = False Then
                srcdata16 = Remove_LeadingEndingChars(srcdata)
            Else
                srcdata16 = srcdata
            End If
            ' Preset to "Success" before the converter call. The converters share strCmdStatus,
            ' and it is checked for failure values after the Select.
            strCmdStatus = "Success"
            bSuccess = True

            ' Because bSuccess is True, the first Case whose Checked is True runs, so the checked
            ' source button picks the converter. A checked button with no Case here, such as
            ' rbSrc16, leaves srcdata16 as it is.
            Select Case bSuccess
                Case rbSrcA.Checked
                    srcdata16 = ModConvFmts.ConvertA_To_16(srcdata16)
                Case rbSrc10.Checked
                    srcdata16 = ModConvFmts.Convert10_To_16(srcdata16)
                Case rbSrc11.Checked
                    srcdata16 = ModConvFmts.Convert11_To_16(srcdata16)
                Case rbSRC12.Checked
                    srcdata16 = ModConvFmts.Convert12_To_16(srcdata16)
                Case rbSrc30.Checked
                    srcdata16 = ModConvFmts.Convert30_TO_16(srcdata16)
                Case rbSrc50.Checked
                    srcdata16 = ModConvFmts.Convert50_TO_16(srcdata16)
                Case rbSrc70.Checked
                    srcdata16 = ModConvFmts.Convert70_TO_16(srcdata16)
                Case rbSrc80.Checked
                    srcdata16 = ModConvFmts.Convert80_TO_16(srcdata16)
                Case rbSrc81.Checked
                    srcdata16 = ModConvFmts.Convert81_TO_16(srcdata16)
                Case rbSrc82.Checked
                    srcdata16 = ModConvFmts.Convert82_TO_16(srcdata16)
                Case rbSrc83.Checked
                    srcdata16 = ModConvFmts.Convert83_TO_16(srcdata16)
                Case rbSrc85.Checked
                    srcdata16 = ModConvFmts.Convert85_TO_16(srcdata16)
                Case rbSrc86.Checked
                    srcdata16 = ModConvFmts.Convert86_TO_16(srcdata16)
                Case rbSrc89.Checked
                    Dim bSig As Boolean
                    ' Bytes 0, 1, 18 and 19 equal to 128, 4, 0 and 7 send the data to
                    ' Convert96_TO_16 instead of Convert89_TO_16. Data shorter than 20 bytes makes
                    ' this indexing throw, which the Catch below reports as "Failed...".
                    bSig = If((srcdata16(0) = 128 AndAlso srcdata16(1) = 4 AndAlso srcdata16(18) = 0 AndAlso srcdata16(19) = 7), True, False)
                    Select Case bSig
                        Case True
                            srcdata16 = ModConvFmts.Convert96_TO_16(srcdata16)
                        Case Else
                            srcdata16 = ModConvFmts.Convert89_TO_16(srcdata16)
                    End Select
                Case rbSrc90.Checked
                    srcdata16 = ModConvFmts.Convert90_TO_16(srcdata16)
                Case rbSRC15.Checked
                    srcdata16 = ModConvFmts.Convert15_To_16(srcdata16)
            End Select

            intsrcdata16 = srcdata16.Length
            ' Any of these three status strings stops the conversion before checksums are shown or
            ' output is made.
            If (strCmdStatus = "Not Found") OrElse (strCmdStatus = "Failed") OrElse (strCmdStatus = "Fail") Then
                txtStatus.Text = "Failed..."
                Exit Sub
            End If

            ' The optional 4-bit step runs after intsrcdata16 is recorded. The checksums below are
            ' computed on the result of this step.
            If chk4Bit.Checked Then srcdata16 = Convert_TO_4Bit(srcdata16)
            b16ConvDone = True
            ' The Fluke signature, CRC32B and sumcheck are all computed on the intermediate data,
            ' not on the raw file.
            txtFlukeSig.Text = FlukeCkSum(srcdata16)
            txtCRC32.Text = Microsoft.VisualBasic.Right(Hex(Crc32B.ComputeChecksum(srcdata16)), 8)
            If Len(txtCRC32.Text) < 8 Then txtCRC32.Text = txtCRC32.Text.PadLeft(8, "0"c)
            txtCRC32.Text = "0x" + txtCRC32.Text

            Dim srcdata16SumChk As String = Sumcheck(srcdata16)
            ' A sumcheck longer than four characters gets a space before its last four and is
            ' left-padded to nine. For example, "123456" becomes "12 3456" and then "0012 3456".
            ' btnSaveCopy_Click later takes the last four characters for the file name.
            If Len(srcdata16SumChk) > 4 Then
                txtSumChk.Text = Mid(srcdata16SumChk, 1, Len(srcdata16SumChk) - 4) & " " &
                    Mid(srcdata16SumChk, Len(srcdata16SumChk) - 3, 4)
                txtSumChk.Text = txtSumChk.Text.PadLeft(9, "0"c)
            Else
                txtSumChk.Text = srcdata16SumChk
            End If

        Catch ex As Exception
            MsgBox("Error converting to Absolute Binary. Will abort." & vbCrLf & ex.Message, CriticalOKOnly, "Conversion Error")
            txtStatus.Text = "Failed..."
            Exit Sub

        End Try

        ' The record size is checked only when grpConvert is enabled. Val reads only the leading
        ' number, so the accepted range is 1 to 128. A valid value is copied into frmIOFormat,
        ' where the record-based converters can read it.
        If grpConvert.Enabled Then
            If Val(txtRcdSize.Text) > 128D Then
                MsgBox("Please change Record Size to <= 128)", CriticalOKOnly, "RECORD SIZE")
                Exit Sub
            ElseIf Val(txtRcdSize.Text) = 0D Then
                MsgBox("Record Size must be > 0)", CriticalOKOnly, "RECORD SIZE")
                Exit Sub
            Else
                frmIOFormat.mtxtRecLength.Text = txtRcdSize.Text
            End If
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Clears the previous output so that, if no copy converter runs, copydata stays
            ' Nothing and the check below reports it.
            intsrcdata16SumChk = 0
            copydata = Nothing
            ' The size limits below use the intermediate length, after the 4-bit step, not the raw
            ' file size.
            intsrcdatalen = srcdata16.Length

            ' Keeps the record length as set above and writes it back after the converter runs.
            Dim strCmdTemp As String = frmIOFormat.mtxtRecLength.Text

            bSuccess = True
            ' Uses the same Select Case True pattern as the source stage: the first checked copy
            ' button wins.
            Select Case bSuccess
                Case rbCopy16.Checked
                    copydata = srcdata16

                    intConvertedFmt = 16
                Case rbCopy11.Checked
                    copydata = ModConvFmts.Convert16_TO_11(srcdata16)

                    intConvertedFmt = 11
                Case rbCopy10.Checked
                    copydata = ModConvFmts.Convert16_TO_10(srcdata16)

                    intConvertedFmt = 10
                Case rbCopyA.Checked
                    copydata = ModConvFmts.Convert16_TO_A(srcdata16)
                    intConvertedFmt = 0
                Case rbCopy15.Checked
                    copydata = ModConvFmts.Convert16_TO_15(srcdata16)
                    intConvertedFmt = 15
                Case rbCopy81.Checked
                    ' Formats 81, 85 and 86 accept at most 65536 bytes, so 65537 bytes are
                    ' refused. Format 83 accepts at most 1048576 bytes. A refused size jumps to
                    ' ConvertEnd with copydata still Nothing, so Save stays disabled and the
                    ' viewers are skipped.
                    If intsrcdatalen > 65536 Then
                        Beep2()
                        MsgBox("Data Exceeds size limit for selected conversion format.", CriticalOKOnly)
                        txtStatus.Text = "Failed..."
                        ' ConvertEnd still restores the menu checksum and cursor,
                        ' but it skips the size and CRC display.
                        GoTo ConvertEnd

                    End If
                    copydata = ModConvFmts.Convert16_TO_81(srcdata16)

                    intConvertedFmt = 81
                Case rbCopy83.Checked
                    If intsrcdatalen > 1048576 Then
                        Beep2()
                        MsgBox("Data Exceeds size limit for 88 Intel MCS-86.", CriticalOKOnly)
                        txtStatus.Text = "Failed..."
                        GoTo ConvertEnd
                    End If
                    copydata = ModConvFmts.Convert16_TO_83(srcdata16)

                    intConvertedFmt = 83
                Case rbCopy85.Checked
                    If intsrcdatalen > 65536 Then
                        Beep2()
                        MsgBox("Data Exceeds size limit for selected conversion format.", CriticalOKOnly)
                        txtStatus.Text = "Failed..."
                        GoTo ConvertEnd
                    End If
                    copydata = ModConvFmts.Convert16_TO_85(srcdata16)
                    intConvertedFmt = 85
                Case rbCopy86.Checked
                    If intsrcdatalen > 65536 Then
                        Beep2()
                        MsgBox("Data Exceeds size limit for selected conversion format.", CriticalOKOnly)
                        txtStatus.Text = "Failed..."
                        GoTo ConvertEnd
                    End If
                    copydata = ModConvFmts.Convert16_TO_86(srcdata16)

                    intConvertedFmt = 86
                Case rbCopy87.Checked
                    copydata = ModConvFmts.Convert16_TO_87(srcdata16)

                    ' The stored code is 82, not 87. This value drives the save filter, while the
                    ' file-name suffix is worked out separately from the button name.
                    intConvertedFmt = 82
                Case rbCopy94.Checked
                    copydata = ModConvFmts.Convert16_TO_94(srcdata16)

                    intConvertedFmt = 94
            End Select
            frmIOFormat.mtxtRecLength.Text = strCmdTemp
            ' No copy converter ran, either because no copy button is checked or because the
            ' checked one has no Case here.
            If copydata Is Nothing Then
                Beep2()
                MsgBox("Copy type must be selected, Will abort.", CriticalOKOnly, "Copy Type Error")
                txtStatus.Text = "Failed..."
                GoTo ConvertEnd
            End If
            txtStatus.Text = "Conversion done!"
            txtCopyFileLength.Text = ""
            Beep2()

        Catch ex As Exception
            txtStatus.Text = "Error"
            MsgBox("Error encountered Converting File. Will Abort." & vbCrLf & vbCrLf & "Please make sure Source File Type is correct." & vbCrLf _
                   & ex.Message, CriticalOKOnly)
            txtStatus.Text = "Failed..."
            GoTo ConvertEnd

        End Try

        ' Shows the output length in decimal and hex. For example, 1024 bytes appear as "1,024 /
        ' 0x400".
        Dim intcplen As Integer = copydata.Length
        txtCopyFileLength.Text = intcplen.ToString("N0")
        txtCopyFileLength.Text = txtCopyFileLength.Text & " / 0x" & Hex(intcplen)

        ' CRC32B of the output, formatted the same way as the initial CRC. A reverse conversion
        ' can compare the two.
        txtConvCRC32B.Text = Microsoft.VisualBasic.Right(Hex(Crc32B.ComputeChecksum(copydata)), 8)
        txtConvCRC32B.Text = txtConvCRC32B.Text.PadLeft(8, "0"c)

        txtConvCRC32B.Text = "0x" + txtConvCRC32B.Text

' Every path after the record-size check ends here: success, a refused size, no copy type
' selected, or a caught error.
ConvertEnd:
        frmMainMenu.txtFileCS.Text = MenuSumChk
        Me.Cursor = Cursors.Default

        ' Reverse Convert is enabled only while it is still disabled, and only if the source is
        ' not one of the formats listed here. Once on, it stays on until a new file is chosen with
        ' btnSelSrc.
        If btnRevCnvt.Enabled = False Then
            btnRevCnvt.Enabled = If((rbSrc30.Checked OrElse rbSrc50.Checked OrElse rbSrc70.Checked OrElse rbSrc80.Checked _
                                     OrElse rbSrc85.Checked OrElse rbSrc89.Checked OrElse rbSrc90.Checked), False, True)
        End If

        ' The output is written to "Temp-XlateData" under a relative path, overwriting any earlier
        ' copy, and opened in the chosen viewer. This also replaces the shared strFileName with
        ' the temporary name, which the double-click handlers later read.
        If chkOpnHxD.Checked AndAlso copydata IsNot Nothing Then
            strFileName = "Temp-XlateData"
            My.Computer.FileSystem.WriteAllBytes(strFileName, copydata, False)
            OpenWithHxd()
        End If
        If chkOpnNP.Checked AndAlso copydata IsNot Nothing Then
            strFileName = "Temp-XlateData"
            My.Computer.FileSystem.WriteAllBytes(strFileName, copydata, False)
            OpenWithNotepad(strFileName)
        End If
        bRevChk = False
        ' Save is enabled only when an output exists. A refused size, a missing copy type or an
        ' error leaves it disabled.
        btnSaveCopy.Enabled = copydata IsNot Nothing

    End Sub

    ''' <summary>
    ''' Clears the shared open flag before disposing, so other code can tell this form is no longer
    ''' open.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bfrmXlateFormOpen = False

        Dispose()

    End Sub

    ''' <summary>
    ''' Saves the main menu's info setting and data file text, turns the info off, runs
    ''' btnIOP_Click, and then restores both values.
    ''' </summary>
    Private Sub btnIDSrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim bShowInfo As Boolean = frmMainMenu.chkShowInfo.Checked
        Dim strDataFile As String = frmMainMenu.txtDataFile.Text
        frmMainMenu.chkShowInfo.Checked = False

        frmMainMenu.btnIOP_Click(Nothing, Nothing, "")

        frmMainMenu.chkShowInfo.Checked = bShowInfo
        frmMainMenu.txtDataFile.Text = strDataFile

    End Sub

    ''' <summary>
    ''' Cancelling the dialog exits before loading, so the earlier srcdata stays. The checksum boxes
    ''' are already cleared by then.
    ''' </summary>
    Private Sub btnSelSrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelSrc.Click

        Using ofd As New OpenFileDialog()
            ofd.Title = "Open Source File..."
            ofd.Filter = "All files (*.*)|*.*"
            ofd.RestoreDirectory = True

            strFileStatus = ""
            txtSumChk.Text = ""
            txtCRC32.Text = ""
            txtXOR.Text = ""
            txtFlukeSig.Text = ""
            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strFileName = ofd.FileName
                strPath = System.IO.Path.GetDirectoryName(ofd.FileName)
                ' Gives strPath a trailing backslash so a file name can be appended to it
                ' directly.
                If Mid(strPath, Len(strPath), 1) <> "\" Then strPath = strPath & "\"
                strExtension = System.IO.Path.GetExtension(ofd.FileName)
                strNameOnly = System.IO.Path.GetFileNameWithoutExtension(ofd.FileName)
                txtSourceFile.Text = strFileName
            Else
                strFileStatus = "Cancel"
                Exit Sub
            End If
        End Using

        ' Loading a new file turns Reverse Convert off, since it would otherwise refer to the
        ' previous file's output.
        Check_Source_Selected()
        btnRevCnvt.Enabled = False

    End Sub

    ''' <summary>
    ''' Reads the file named in txtSourceFile into srcdata and shows its size. Convert calls it too,
    ''' so a file name typed or dropped in is loaded when Convert runs.
    ''' </summary>
    Private Sub Check_Source_Selected()

        If txtSourceFile.Text = "" Then

            Beep2()
            MsgBox("Must select a source file! Will abort.", CriticalOKOnly, "No source file selected")
            srcdata = Nothing
            Exit Sub

        End If

        Dim srcfilesize As Integer
        Try
            ' Only IO.IOException is handled. On it srcdata is cleared and the
            ' Convert button is left as it was.
            srcdata = My.Computer.FileSystem.ReadAllBytes(txtSourceFile.Text)
            srcfilesize = srcdata.Length
            txtSrcFileLength.Text = srcfilesize.ToString("N0")
            txtSrcFileLength.Text = txtSrcFileLength.Text & " / 0x" & Hex(srcfilesize)
        Catch exIO As IO.IOException
            Beep2()
            MsgBox("Error. Unable to access file: " & txtSourceFile.Text _
                   & vbCrLf & "Perhaps file open in another application.", CriticalOKOnly)
            srcdata = Nothing
            Exit Sub
        End Try

        ' A successful load enables Convert and resets the results of the previous conversion.
        ' Save waits for a new output.
        btnConvert.Enabled = True
        btnSaveCopy.Enabled = False
        b16ConvDone = False
        txtStatus.Text = ""

    End Sub

    Private Sub btnSaveCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCopy.Click

        Dim namestart As String = ""
        Dim name As String = ""
        Dim strRG As String = ""
        Dim strSaveName As String = ""
        Dim savelen As Integer
        Dim rbFound As String = ""

        ' This takes the file name after the last separator; without one namestart stays
        ' empty.
        savelen = InStrRev(txtSourceFile.Text, IO.Path.DirectorySeparatorChar)
        ' For example, "C:\x\ROM_D16.bin" gives namestart "ROM_D16.bin".
        If savelen <> 0 Then
            namestart = Mid(txtSourceFile.Text, savelen + 1, Len(txtSourceFile.Text) - savelen)
        End If
        ' savelen becomes the position of the last dot in the file name, or 0 if there is none.
        savelen = InStrRev(namestart, ".")

        btn = CType(sender, Button)
        If savelen <> 0 Then
            ' The base name is kept only when the name ends in "D" plus two digits just before the
            ' dot. For "ROM_D16.bin", savelen is 8, positions 5, 6 and 7 hold "D", "1" and "6",
            ' and strSaveName becomes "ROM_D16". Other dotted names leave strSaveName empty, so
            ' the suggestion starts with "_To_".
            If savelen > 3 AndAlso
               Mid(namestart, savelen - 3, 1) = "D" AndAlso
               IsNumeric(Mid(namestart, savelen - 2, 1)) AndAlso
               IsNumeric(Mid(namestart, savelen - 1, 1)) Then strSaveName = Mid(namestart, 1, savelen - 1)

        End If

        For Each rb As RadioButton In grpConvert.Controls.OfType(Of RadioButton)()
            Debug.Print(rb.Name)
            If rb.Checked Then
                ' The characters after "rbCopy" become the suffix: "rbCopy81" gives "81". A
                ' non-numeric remainder such as "A" is replaced by "StgA".
                rbFound = Mid(rb.Name, 7, Len(rb.Name) - 6)
                If IsNumeric(rbFound) Then
                    ' The suffix follows the intermediate data size. Format 83 above 65536 bytes
                    ' is named 88. Format 87 is named 82 up to 65536 bytes, stays 87 up to
                    ' 16777216 bytes, and is named 95 above that.
                    If rbFound = "83" And intsrcdata16 > 65536 Then rbFound = "88"
                    If rbFound = "87" Then
                        If intsrcdata16 <= 65536 Then rbFound = "82"
                        If intsrcdata16 > 16777216 Then rbFound = "95"
                    End If
                Else
                    rbFound = "StgA"
                End If
                Exit For
            End If
        Next

        ' The middle part is the last four characters of the displayed sumcheck. For example,
        ' "ROM_D16" with sumcheck "0012 3456" and copy 81 gives "ROM_D16_To_3456_D81". The A
        ' output leaves out the "D" before its suffix.
        If rbCopyA.Checked = False Then
            name = strSaveName & "_To_" & Mid(txtSumChk.Text, Len(txtSumChk.Text) - 3, 4) & "_D" & rbFound

        Else
            name = strSaveName & "_To_" & Mid(txtSumChk.Text, Len(txtSumChk.Text) - 3, 4) & "_" & rbFound

        End If

        ' A source name with no dot at all is put in front, so "ROM" gives "ROM_To_3456_D81".
        If InStr(namestart, "D16.") = 0 Then
            If InStrRev(namestart, ".") = 0 Then
                name = namestart + name
            End If
        End If

        strFileStatus = ""
        ' For example, format 81 passes 181 to FileFilter, and the A format passes 100.
        Dim intFilterFmt As Integer = intConvertedFmt + 100
        Using sfd As New SaveFileDialog()
            sfd.FileName = name
            sfd.Title = "Save File As..."

            sfd.Filter = FileFilter(intFilterFmt)

            sfd.RestoreDirectory = True
            If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strFileName = sfd.FileName
                strPath = System.IO.Path.GetDirectoryName(sfd.FileName)
                ' As when opening a file, strPath is given a trailing backslash.
                If Mid(strPath, Len(strPath), 1) <> "\" Then strPath = strPath & "\"
                strExtension = System.IO.Path.GetExtension(sfd.FileName)
                strNameOnly = System.IO.Path.GetFileNameWithoutExtension(sfd.FileName)
                txtSaveFile.Text = strFileName

            Else
                strFileStatus = "Cancel"
                Exit Sub

            End If
        End Using

        ' Only IO.IOException is caught here. The save box already shows the chosen name before
        ' the write.
        Try
            My.Computer.FileSystem.WriteAllBytes(strFileName, copydata, False)

            txtSaveFile.Text = strFileName

            Beep2()

        Catch exIO As IO.IOException
            Beep2()
            MsgBox("Error. Perhaps file open in another application.", CriticalOKOnly)

        End Try

    End Sub

    ''' <summary>
    ''' Also handles Enter, so moving focus onto the button runs the check as well as clicking it.
    ''' </summary>
    Private Sub btnChkSrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChkSrc.Enter, btnChkSrc.Click

        If txtSourceFile.Text = "" Then
            Beep2()
            MsgBox("No source file selected.", CriticalOKOnly)
            Exit Sub
        End If
        ' The main menu's info checkbox is switched off during btnIOP_Click and restored
        ' afterwards. The form name is passed so the main menu knows which form called it.
        Dim bShowInfo As Boolean = frmMainMenu.chkShowInfo.Checked
        frmMainMenu.chkShowInfo.Checked = False
        txtStatus.Text = "Checking Source..."
        btnChkSrc.Text = "Checking..."
        Me.Cursor = Cursors.WaitCursor
        frmMainMenu.btnIOP_Click(Nothing, Nothing, "frmXlateFormat")

        frmMainMenu.chkShowInfo.Checked = bShowInfo
        Me.Cursor = Cursors.Default
        btnChkSrc.Text = "Check" & vbCrLf & "Source Type"
        txtStatus.Text = ""

    End Sub

    ''' <summary>
    ''' Opens a file dialog in the source file's folder, or in C:\ when the text has no separator.
    ''' The file picked there is started with the program Windows associates with it.
    ''' </summary>
    Private Sub txtSourceFile_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSourceFile.DoubleClick

        Dim intPos As Integer

        ' Left keeps everything up to and including the last separator. For example, "C:\x\a.bin"
        ' gives "C:\x\".
        intPos = InStrRev(txtSourceFile.Text, IO.Path.DirectorySeparatorChar)
        Dim ofd As New OpenFileDialog()
        ofd.Title = "Source Location... (Use HOME key to display full filename.)"""
        Try
            If intPos <> 0 Then
                strPath = Microsoft.VisualBasic.Left(txtSourceFile.Text, intPos)
                ofd.InitialDirectory = strPath
            Else
                ofd.InitialDirectory = "C:\"
            End If

            ofd.Filter = "All files (*.*)|*.*"
            ofd.FilterIndex = 4
            ofd.RestoreDirectory = True
            strFileStatus = ""
            ofd.Multiselect = True

            Dim strRevNameOnly As String
            intPos = InStrRev(strFileName, IO.Path.DirectorySeparatorChar)
            ' This is the name after the last separator. Mid returns what is left when the count
            ' runs past the end.
            strRevNameOnly = Mid$(strFileName, intPos + 1, Len(strFileName) - intPos + 1)
            ofd.FileName = strRevNameOnly

            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strFileName = ofd.FileName
                ' Process.Start opens the chosen file with its associated program. Failures, like
                ' those from the dialog setup, end in the Catch message below.
                Process.Start(strFileName)

            Else
                strFileStatus = "Cancel"
                Exit Sub
            End If

        Catch ex As Exception
            Beep2()
            MsgBox("Unable to Find Path or File", CriticalOKOnly, "Display Previous Data Directory")

        End Try

    End Sub
    ''' <summary>
    ''' Same as the source double-click, but it starts from the save file's folder.
    ''' </summary>
    Private Sub txtSaveFile_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSaveFile.DoubleClick

        Dim intPos As Integer
        intPos = InStrRev(txtSaveFile.Text, IO.Path.DirectorySeparatorChar)
        Dim ofd As New OpenFileDialog()
        ofd.Title = "Copy Location... (Use HOME key to display full filename.)"""
        Try

            If intPos <> 0 Then
                strPath = Microsoft.VisualBasic.Left(txtSaveFile.Text, intPos)
                ofd.InitialDirectory = strPath
            Else
                ofd.InitialDirectory = "C:\"
            End If

            ofd.Filter = "All files (*.*)|*.*"
            ofd.FilterIndex = 4
            ofd.RestoreDirectory = True
            strFileStatus = ""
            ofd.Multiselect = True

            Dim strRevNameOnly As String
            intPos = InStrRev(strFileName, IO.Path.DirectorySeparatorChar)
            ' The default name comes from the shared strFileName, which may by then hold the last
            ' saved file or "Temp-XlateData", rather than from txtSaveFile.
            strRevNameOnly = Mid$(strFileName, intPos + 1, Len(strFileName) - intPos + 1)
            ofd.FileName = strRevNameOnly

            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strFileName = ofd.FileName

                Process.Start(strFileName)
            Else
                strFileStatus = "Cancel"
                Exit Sub
            End If

        Catch ex As Exception
            Beep2()
            MsgBox("Unable to Find Path or File", CriticalOKOnly, "Display Previous Data Directory")

        End Try

    End Sub

    ''' <summary>
    ''' The drop's data is read as soon as the drag enters the form. Only the first path of a
    ''' multi-file drag is used, and it is loaded at once.
    ''' </summary>
    Private Sub frmXlateFormat_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter

        Dim s() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ' Data that is not a file list gives Nothing here, and the form ignores it.
        If s Is Nothing Then Exit Sub
        For Each d As String In s
            txtSourceFile.Text = d
            Exit For
        Next
        Check_Source_Selected()


    End Sub
    ''' <summary>
    ''' Runs for each button that changes, whether it was checked or unchecked. It checks the name
    ''' prefix to know which group the button belongs to.
    ''' </summary>
    Private Sub BR_Checkedchanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        Dim rbFound As String
        If Not (InStr(rb.Name, "rbSrc") = 0) Then
            rbFound = rb.Name
            Select Case rbFound
                ' These source names enable the gaps group, which sets the fill value used for
                ' addresses the file does not cover.
                Case "rbSrc81", "rbSrc82", "rbSrc83", "rbSrc86",
                     "rbSrc90", "rbSrc85"
                    grpGaps.Enabled = True
                Case Else
                    grpGaps.Enabled = False
            End Select

        End If

        If Not (InStr(rb.Name, "rbCopy") = 0) Then

            rbFound = rb.Name
            Select Case rbFound
                ' These copy names enable the record group, whose size the convert check limits to
                ' 1 to 128.
                Case "rbCopy81", "rbCopy87", "rbCopy83", "rbCopy85", "rbCopy86", "rbCopy94"
                    grpRecord.Enabled = True
                Case Else
                    grpRecord.Enabled = False

            End Select
        End If

        ' Any change in either group disables Save. It comes back only after Convert produces new
        ' output with the new selections.
        btnSaveCopy.Enabled = False
    End Sub

    Private Sub txtStartAddr_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtStartAddr.KeyPress

        ' Accepts hex digits in either case, Backspace and other control keys. Any other key is
        ' marked Handled and does not reach the box.
        If Not Char.IsDigit(e.KeyChar) And
                    Not UCase(e.KeyChar) = "A" And Not UCase(e.KeyChar) = "B" And
                    Not UCase(e.KeyChar) = "C" And Not UCase(e.KeyChar) = "D" And
                    Not UCase(e.KeyChar) = "E" And Not UCase(e.KeyChar) = "F" And
                    Not e.KeyChar = ChrW(Keys.Back) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

        ' Once the text is 9 characters long, any further printable key is refused with a beep and
        ' a message.
        If Len(txtStartAddr.Text) = 9 And Not (Asc(e.KeyChar) = 8) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Beep2()
            MsgBox("Field is already at Hex character length limit of 2", CriticalOKOnly)
        End If

    End Sub

    ''' <summary>
    ''' Clears the shared flag and disposes the form when it closes, as btnExit_Click does.
    ''' </summary>
    Private Sub frmXlateFormat_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        bfrmXlateFormOpen = False

        Me.Dispose()


    End Sub

    ''' <summary>
    ''' Swaps the two format selections and converts the last output back. The formats rejected in
    ''' the first loop have no matching output format.
    ''' </summary>
    Private Sub btnRevCnvt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRevCnvt.Click

        Dim strType As String = ""
        Dim strRevType As String = ""

        For Each C As RadioButton In grpSource.Controls.OfType(Of RadioButton)()
            If C.Checked Then
                strType = C.Name
                Select Case strType
                    ' The first checked source button is kept in strType. A name on this list
                    ' stops the reverse conversion.
                    Case "rbSrc30", "rbSrc50", "rbSrc70", "rbSrc80", "rbSrc85", "rbSrc90"
                        Beep2()
                        MsgBox("Reverse conversion not supported!. Will Abort", CriticalOKOnly, "Conversion Error")
                        Exit Sub
                    Case Else
                        Exit For
                End Select
            End If
        Next
        For Each cC As RadioButton In grpConvert.Controls.OfType(Of RadioButton)()
            Debug.Print(cC.Name)
            If cC.Checked Then
                strRevType = cC.Name
                Exit For
            End If
        Next

        ' Each source format is mapped to its matching copy button. rbSrc82 maps to rbCopy87.
        ' rbSrc86 chooses rbCopy86 when the last intermediate data is at most 65536 bytes and
        ' rbCopy94 otherwise.
        Select Case strType
            Case "rbSrc10"
                rbCopy10.Checked = True
            Case "rbSrc11"
                rbCopy11.Checked = True
            Case "rbSrc15"
                rbCopy15.Checked = True
            Case "rbSrc16"
                rbCopy16.Checked = True
            Case "rbSrc81"
                rbCopy81.Checked = True
            Case "rbSrc82"
                rbCopy87.Checked = True
            Case "rbSrc83"
                rbCopy83.Checked = True
            Case "rbSrc86"
                If srcdata16.Length <= 65536 Then
                    rbCopy86.Checked = True
                Else
                    rbCopy94.Checked = True
                End If
            Case "rbSrcA"
                rbCopyA.Checked = True
        End Select

        ' The old copy format becomes the new source. Both rbCopy86 and rbCopy94 map back to
        ' rbSrc86.
        Select Case strRevType
            Case "rbCopy10"
                rbSrc10.Checked = True
            Case "rbCopy11"
                rbSrc11.Checked = True
            Case "rbCopy15"
                rbSRC15.Checked = True
            Case "rbCopy16"
                rbSrc16.Checked = True
            Case "rbCopy81"
                rbSrc81.Checked = True
            Case "rbCopy87"
                rbSrc82.Checked = True
            Case "rbCopy83"
                rbSrc83.Checked = True
            Case "rbCopy86"
                rbSrc86.Checked = True
            Case "rbCopy94"
                rbSrc86.Checked = True
            Case "rbCopyA"
                rbSrcA.Checked = True
        End Select

        ' The previous output becomes the input. With bRevChk set, btnConvert_Click keeps this
        ' data instead of rereading the source file.
        srcdata = copydata
        bRevChk = True
        ' For example, after converting 81 to 16, this converts the binary output back to 81. The
        ' initial and converted CRC boxes then show the two sides in swapped positions.
        btnConvert_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Shows only fixed notes and changes no state.
    ''' </summary>
    Private Sub RevConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RevConvert.Click

        Dim strNotes As String = "Some Notes about Reverse Conversion:" &
        vbCrLf & "1. Reverse conversion only enabled when Source format is also listed under Copy format, and a Conversion has been completed." &
        vbCrLf & "2. The 'Reverse Convert' button reverses the format selections and reverses the conversion." &
        vbCrLf & "3. After the reverse conversion, the 'Conv'd' and 'Initial' CRC32B's are reversed." &
        vbCrLf & "4. The first Reverse conversion CRC32B may not match the Initial CRC32B for two reasons:" &
        vbCrLf & "a. The Record Length used in the first conversion doesn't match that of the original source file, and" &
        vbCrLf & "b. The original file may have started with non-essential Cr/Lf characters removed in the initial conversion." &
        vbCrLf & "6. Repeated reverse conversions of same data should indicates the CRC32's switch positions but" &
        " otherwise the same as before. "

        MsgBox(strNotes, InfoOKOnly, "About Reverse Conversion")

    End Sub


    Private Sub btnInfoSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInfoSource.Click

        MsgBox("An asterisk adjacent to a source type indicates that conversion " &
        vbCrLf & "of such files will observe embedded addresses and will insert" &
             vbCrLf & "non-explicitly included data ('gaps') with either 0xFF or 0x00" &
             vbCrLf & "values as selected near the bottom of this group." &
        vbCrLf & vbCrLf & "For other file types which include embedded addresses:" &
        vbCrLf & "• Data is assumed to start at address 0x00, and" &
        vbCrLf & "• Data is assumed to be contiguous (no gaps)." &
        vbCrLf & vbCrLf & "These assumptions nearly always apply to any file type" &
        vbCrLf & "generated by a device programmer since such files default to" &
        vbCrLf & "a start address of 0x00 and the data is contiguous.", InfoOKOnly, "SOURCE FILES")

    End Sub

    Private Sub btnInfoConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInfoConvert.Click

        MsgBox("A dagger symbol adjacent to a conversion type indicates such" &
        vbCrLf & "converted file is record based with embedded addresses." &
        vbCrLf & vbCrLf & "Prior to conversion, below are fields that may be used to set" &
        vbCrLf & "a start address and record length for the converted file." &
        vbCrLf & vbCrLf & "Generally, for these settings..." &
        vbCrLf & "• Keep the default start address at 0x00" &
        vbCrLf & "• A record length of 16 or 32 are commonly used, but" &
        vbCrLf & "  longer length up to 128 results in a smaller file size." &
        vbCrLf & vbCrLf & "Hex values between parentheses indicate address limit of file type", InfoOKOnly, "CONVERSION FILES")

    End Sub
    Private Sub txtRcdSize_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRcdSize.KeyPress

        ' Allows digits, Backspace, other control keys and commas. Convert reads the value with
        ' Val, which stops at the first comma.
        If Not Char.IsDigit(e.KeyChar) And Not e.KeyChar = ChrW(Keys.Back) And Not Char.IsControl(e.KeyChar) And Not e.KeyChar = "," Then
            e.Handled = True
            Beep2()
        End If

    End Sub

    ''' <summary>
    ''' Copies only the main menu's data file path. The file itself is read when Convert calls
    ''' Check_Source_Selected.
    ''' </summary>
    Private Sub btnDragFromMainMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDragFromMainMenu.Click

        txtSourceFile.Text = frmMainMenu.txtDataFile.Text
        btnConvert.Enabled = True

    End Sub

    Private Sub txtSourceFile_DragEnter(sender As Object, e As DragEventArgs) Handles txtSourceFile.DragEnter

        ' Shows the copy cursor only for file drops. Other data shows the no-drop cursor.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Holding the left button while moving over the save box starts a drag that carries the saved
    ''' file's path as text.
    ''' </summary>
    Private Sub txtSaveFile_MouseMove(sender As Object, e As MouseEventArgs) Handles txtSaveFile.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            txtSaveFile.DoDragDrop(txtSaveFile.Text, DragDropEffects.Copy)
        End If

    End Sub

End Class
