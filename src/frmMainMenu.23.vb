Imports System.Math
Imports BitOps
Imports System.IO
Imports System.IO.Ports
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO

#If CONFIG = "Debug" Then
Imports System.Diagnostics
#End If

Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form



    Private Sub btnCRC_Chk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCRC_Chk.Click
        Dim CRCstr = "" 'This can handle a crc32, UUT CRC32 string or a Title String
        Dim SearchStr = "crc32Mame-1st-Half.txt & crc32Mame-2nd-Half.tx"
        Dim Title = ""
        Dim AddBrk As Boolean = True
        Dim strSaveSearch_FileString As String
        Dim blnFileFound As Boolean = False
        Dim blnBlkLine As Boolean = False
        Dim blnReadSpclCRCFile As Boolean = False
        Dim strCRCx As String, strCRC32 As String = ""
        Dim strFileName As String
        Dim strTitleMsg1 As String
        Dim dlgNotFound As MsgBoxResult

        frmCRC32.txtCRC32.Text = ""

        ' The literal text "CRC32B" is rejected the same way as an empty field.
        If txtCRC32.Text <> "" And txtCRC32.Text <> "CRC32B" Then
            CRCstr = txtCRC32.Text
        Else
            MsgBox("No search string entered in CRC32 Field")
            Exit Sub
        End If

        'Determine how many CRC files will be checked.
        Dim flarray1(20) As String 'There should be up to 20 CRC files including initial one so 20 suffices
        Dim totflarray As Integer = 0 'Keeps track of total 
        Try
            Dim strFile As String
            ' This collects the user *.CRC files for searching after the reference lists. Any
            ' error is swallowed, and the entries stored before it are kept.
            Dim strFiles() As String = Directory.GetFileSystemEntries(strUserSettingsDir, "*.CRC")
            For Each strFile In strFiles
                flarray1(totflarray) = strFile 'We put it into the array for later appending
                totflarray = totflarray + 1
            Next
        Catch
        End Try


        ' The same index is then used to walk the collected file list.
        totflarray = 0 'Reset for latter use
        CRCstr = txtCRC32.Text
        ' Title keeps the original casing for display, while CRCstr is uppercased so that matching
        ' ignores case.
        Title = CRCstr  'Title will be shown as the search parameter
        CRCstr = UCase(CRCstr)
        strSaveSearch_FileString = "crc32Mame-1st-Half.txt" 'Read from Search File_String


        If chkTitle.Checked = False Then
            CRCstr = Replace(CRCstr, " ", "") 'Take out all blanks, just in case.
            If Len(txtCRC32.Text) <> 10 Then
                MsgBox("Incorrect number of characters entered. Should be exactly 10.", Module2260.CriticalOKOnly, "CRC32 Input Error")
                Exit Sub
            End If
            ' This lets a "0X" prefix pass the check below.
            txtCRC32.Text = Replace(txtCRC32.Text, "X", "x")
            If Mid(txtCRC32.Text, 1, 2) <> "0x" Then
                MsgBox("CRC32 entry must begin with '0x'", Module2260.CriticalOKOnly, "CRC32 Input Error")
                Exit Sub
            End If
            strCRC32 = Mid(txtCRC32.Text, 3, 8)
            If TestForHex(strCRC32) = "FAIL" Then
                MsgBox("CRC32 entry contains non-Hex characters. Please correct", Module2260.CriticalOKOnly, "CRC32 Input Error")
                Exit Sub
            End If
            ' The hex digits are uppercased so that the text comparisons against the file entries
            ' line up.
            txtCRC32.Text = "0x" & UCase(Mid(txtCRC32.Text, 3, 8)) 'This forces it to be uppercase
            CRCstr = txtCRC32.Text
            'This piece of code selects 1st or second half of the CRC Files search at the start
            If UCase(txtCRC32.Text) >= UCase("0x810a02a3") Then strSaveSearch_FileString = "crc32Mame-2nd-Half.txt"
        End If

        Me.Cursor = Cursors.WaitCursor
        btnCRC_Chk.Text = "Please Wait"
        btnCRC_Chk.ForeColor = System.Drawing.Color.Red
        WaitCursorPoint(grpMore, btnCRC_Chk)
        Cursor.Position = Me.PointToScreen(WaitCurPt)
        Me.Cursor = Cursors.WaitCursor
        ' The search blocks the UI thread, so this lets the new button text and cursor repaint
        ' before it starts.
        System.Windows.Forms.Application.DoEvents()
        'Since this is an intensive process start with CRC file to be read.


        frmCRC32.txtCRC32.Text = "CRC SEARCH PARAMETER: " & Title & vbNewLine & vbNewLine
        Dim counter As Integer = 1 'This counter will keep track of CRC files searched


ReadCrcFile:  'This is its first time processing so reading first file

        Dim imlines = System.IO.File.ReadAllLines(strSaveSearch_FileString) 'Reads into array lines CRC first half file
        Dim matches(2000, 3) As String 'As an array will be from 1 to last value. 0 not used.

        Dim matchesMax As Integer = imlines.Length 'Number of lines in the CRC file
        Dim i_new As Integer = 1 'Will keep track of number of lines processed
        Dim j_new As Integer = 1 'Will keep track of the column being read

ReadCrcLines:
        'Legend will display the file being searched
        strFileName = Mid(strSaveSearch_FileString, InStrRev(strSaveSearch_FileString, IO.Path.DirectorySeparatorChar) + 1, Len(strSaveSearch_FileString) - InStrRev(strSaveSearch_FileString, IO.Path.DirectorySeparatorChar))
        If chkTitle.Checked = False Then
            frmCRC32.txtCRC32.Text = frmCRC32.txtCRC32.Text & "Source: " & strFileName & vbNewLine
        ElseIf strSaveSearch_FileString <> "crc32Mame-2nd-Half.txt" Then
            frmCRC32.txtCRC32.Text = frmCRC32.txtCRC32.Text & "Source: " & strFileName & vbNewLine
        End If


        'This code added for Gen Data Title matches
        Dim strSearchableTitleStr As String = ""
        Try
            Using MyReader As New Microsoft.VisualBasic.FileIO.
               TextFieldParser(strSaveSearch_FileString)
                MyReader.TextFieldType = FieldType.Delimited
                MyReader.SetDelimiters(";")
                ' Quoted fields may contain semicolons without being split.
                MyReader.HasFieldsEnclosedInQuotes = True
                Dim currentRow As String()
                i_new = 1 'Will keep track of number of lines processed
                j_new = 1 'Will keep track of the column being read


                While Not MyReader.EndOfData
                    Try
                        currentRow = MyReader.ReadFields()
                        If chkTitle.Checked = False Then
                            For Each currentField In currentRow 'Go over the array till it ends
                                matches(i_new, j_new) = currentField
                                ' A line whose first field sorts below the search value is skipped
                                ' after reading just that field.
                                If UCase(matches(i_new, 1)) < UCase(CRCstr) Then GoTo NextLine 'If current value is smaller than the searched go to the next line
                                j_new += 1 'FInished the record of array. Restart event.
                            Next
                        Else
                            For Each currentField In currentRow 'Columns over line, before next line is read
                                matches(i_new, j_new) = currentField
                                ' The title search joins all fields of the line, so the text can
                                ' match in any column and also across the join between two fields.
                                strSearchableTitleStr = strSearchableTitleStr & UCase(currentField)
                                j_new += 1 'FInished the record of array. Restart event.
                            Next
                            If InStr(strSearchableTitleStr, CRCstr) = 0 Then 'If not already found
                                i_new = 1
                                j_new = 1
                                strSearchableTitleStr = ""
                                GoTo NextLine
                            End If

                        End If

                        If chkTitle.Checked = False Then
                            If UCase(matches(i_new, 1)) = UCase(CRCstr) Then 'Found value
                                blnFileFound = True
                                AddBrk = False
                                If blnBlkLine = False Then
                                    blnBlkLine = True
                                    frmCRC32.txtCRC32.Text = frmCRC32.txtCRC32.Text & "   IC Identification ; Game Identification" & vbNewLine
                                    frmCRC32.txtCRC32.Text = frmCRC32.txtCRC32.Text & "   ----------------- ; -------------------" & vbNewLine
                                End If
                                ' In checksum mode the row number counts the matches within the
                                ' current file. In title mode the counter runs across all files.
                                frmCRC32.txtCRC32.Text = frmCRC32.txtCRC32.Text & i_new & ": " & matches(i_new, 2).PadLeft(17) & " ; " & matches(i_new, 3) & vbNewLine
                                i_new += 1
                                j_new = 1
                            End If
                            ' The scan of a file stops at the first entry above the search value,
                            ' so every match is found only when the file is in ascending order of
                            ' its first column.
                            If UCase(matches(i_new, 1)) > UCase(CRCstr) Then GoTo ReportNoMatch
                        Else
                            If InStr(strSearchableTitleStr, CRCstr) <> 0 Then
                                blnFileFound = True
                                frmCRC32.txtCRC32.Text = frmCRC32.txtCRC32.Text & vbNewLine
                                AddBrk = False
                                If blnBlkLine = False Then
                                    blnBlkLine = True
                                    frmCRC32.txtCRC32.Text = frmCRC32.txtCRC32.Text & "  IC Identification  ;      Game Identification      ; CRC32B Cksm" & vbNewLine
                                    frmCRC32.txtCRC32.Text = frmCRC32.txtCRC32.Text & "-------------------- ; ----------------------------- ; ------------" & vbNewLine
                                End If
                                frmCRC32.txtCRC32.Text = frmCRC32.txtCRC32.Text & counter & ": " & matches(i_new, 2).PadLeft(17) & " ; " & matches(i_new, 3).PadRight(29) & " ; " & matches(i_new, 1)
                                strSearchableTitleStr = ""
                                i_new += 1
                                j_new = 1
                                counter += 1
                            End If
                        End If

NextLine:
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        Beep2()
                        ' A malformed line is reported and skipped, and reading goes on with the
                        ' next line.
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                End While
            End Using
        Catch ex As Exception
            Beep2()
            ' Any error other than a malformed line abandons the whole search, including the extra
            ' files, and goes straight to the UI reset.
            MsgBox("Error reading CRC File: " & strSaveSearch_FileString & vbNewLine & "Matches: " & i_new & vbNewLine & "Will abort!" & vbNewLine & ex.Message)
            GoTo ResetUi
        End Try

        ' A title search always reads both halves, but a checksum search reads only the half
        ' chosen above.
        If chkTitle.Checked And strSaveSearch_FileString = "crc32Mame-1st-Half.txt" Then 'When searching for a title the second half of the CRC file is searched too
            strSaveSearch_FileString = "crc32Mame-2nd-Half.txt"
            GoTo ReadCrcFile 'Repeat single largest code block of the program but for second half of the CRC file
        End If


ReportNoMatch:
        If blnFileFound = False Then
            frmCRC32.txtCRC32.Text = frmCRC32.txtCRC32.Text & "   Match Not Found!" & vbNewLine
        End If


        'The section below will read any additional CRC files that are found in the user settings directory
        strCRCx = ""
        ' Each pass takes the next user *.CRC file and reruns the read loop from ReadCrcLines. The
        ' chain ends at the first entry that is not an existing file.
        If totflarray <= UBound(flarray1) Then strCRCx = flarray1(totflarray)
        totflarray = totflarray + 1
        ' The file just read is not read a second time.
        If strSaveSearch_FileString <> strCRCx Then 'No need to reprocess first CRC file if it is in the array
            If My.Computer.FileSystem.FileExists(strCRCx) Then 'File may not be there which causes read exception
                ' Per-file flags are reset so each extra file gets its own header and its own
                ' "Match Not Found" line. AddBrk is not reset, so it stays False once any file has
                ' matched.
                blnFileFound = False
                blnBlkLine = False
                blnReadSpclCRCFile = True
                strSaveSearch_FileString = strCRCx
                j_new = 1
                frmCRC32.txtCRC32.Text = frmCRC32.txtCRC32.Text & vbNewLine 'Leaves a blank line to distinguish crc match from different files
                GoTo ReadCrcLines
            End If
        End If

        frmCRC32.txtCRC32.Text = frmCRC32.txtCRC32.Text & vbNewLine
ResetUi:
        'Reset values
        btnCRC_Chk.Text = "CRC32 Srch"
        btnCRC_Chk.ForeColor = SystemColors.ControlText

        ' AddBrk is False only when at least one file matched.
        If AddBrk = False Then
            ' An already open results window is restored and brought forward rather than shown
            ' again.
            If frmCRC32.IsHandleCreated = True Then
                frmCRC32.WindowState = FormWindowState.Normal
                frmCRC32.BringToFront()
            Else
                frmCRC32.Show()
            End If

            frmCRC32.txtCRC32.DeselectAll()
            Beep2()
        Else 'in case it got open
            If frmCRC32.IsHandleCreated = True Then frmCRC32.Close()
        End If

        Me.Cursor = Cursors.Default

        Debug.Print(CStr(AddBrk)) 'Value for debug only

        If AddBrk = True Then

            ' Saving is offered only for checksum searches, and only when the user settings
            ' directory exists.
            If Directory.Exists(strUserSettingsDir) = True _
            AndAlso chkTitle.Checked = False Then

                strTitleMsg1 = "The CRC32 Signature was not found." & vbNewLine & vbNewLine & _
                "(NOTE: CRC32 derived from a file input operation is only" & vbNewLine & _
                "valid when selected IO Format is same as format of the file.)" & vbNewLine & vbNewLine & _
                "Save this CRC32 signature for future reference?"
                dlgNotFound = MsgBox(strTitleMsg1, QuestionYN, "Enter New CRC32 Signature")
                Select Case dlgNotFound
                    Case MsgBoxResult.Yes ' User chose Yes.
                        frmCRC32_Add.txtCRC32.Text = Me.txtCRC32.Text
                        frmCRC32_Add.Show()
                End Select
            Else
                If chkTitle.Checked = False Then
                    MsgBox("The CRC32 Signature was not found.", Module2260.InfoOKOnly, "Match not found")
                ElseIf chkTitle.Checked Then
                    MsgBox("The Title was not found.", Module2260.InfoOKOnly, "Match not found")
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' This works out the button centre in form client coordinates. For example, a group at (10,20)
    ''' and a button at (5,15) with size 80x30 give (55,50).
    ''' </summary>
    Private Sub WaitCursorPoint(ByVal grp As System.Windows.Forms.Control, _
                    ByVal Obj As Button)
        Dim Xcurr As Integer = grp.Location.X
        Dim Ycurr As Integer = grp.Location.Y
        Xcurr = Xcurr + Obj.Location.X
        Ycurr = Ycurr + Obj.Location.Y
        Xcurr = Xcurr + (Obj.Size.Width \ 2)
        Ycurr = Ycurr + (Obj.Size.Height \ 2)

        WaitCurPt.X = Xcurr
        WaitCurPt.Y = Ycurr
    End Sub
    Private Sub txtCRC32__DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCRC32.DoubleClick
    End Sub
    Private Sub txtFlukeSig__DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox("Not implemented at this time.")
    End Sub
    Private Sub txtError_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtError.KeyDown

        ' Key code 13 is Enter.
        If e.KeyCode = 13 Then ErrorFind(txtError.Text)

    End Sub
    Private Sub btnUSiteSystCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUSiteSystCfg.Click
        'System Relative Variables

        If frmSysConf.IsHandleCreated = True Then
            frmSysConf.WindowState = FormWindowState.Normal
            frmSysConf.BringToFront()
        Else

            If strModel <> "UniSite" And strModel <> "2900" And strModel <> "3900" And strModel <> "AutoSite" Then
                Beep2()
                MsgBox("For UniFamily programmer only! Will Abort.", Module2260.CriticalOKOnly, "UniFamily Only")
                Exit Sub
            End If

            If bConnectionEstablished = False Then
                Beep2()
                MsgBox("Must establish connection first! Will Abort.", Module2260.CriticalOKOnly, "No Connection Established")
                Exit Sub
            End If

            btn = btnUSiteSystCfg
            GetUniSite_Syst_Config(Nothing, Nothing)
        End If
    End Sub


End Class
