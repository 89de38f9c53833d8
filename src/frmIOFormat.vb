''' <summary>
''' Lists the I/O formats a device model may use and hands the chosen one back to the main menu. On
''' load it reads the format CSV into the 1-based IOFormat array, keeps rows whose hex mask column
''' fits DecProgTest, and filters them by strModel and LogicDevice into "code, name, byte limit"
''' list items. It then sets the notes and record-length controls and pre-selects the format already
''' shown in frmMainMenu.txtIOFormat. Selecting an item shows its byte limit in hex and decimal. OK,
''' or a double-click, writes the item minus its byte limit back to the main menu and sets
''' FormatChanged.
''' </summary>
Public Class frmIOFormat
    Dim IOFormat(1, 4) As String

    Private Sub lstIOFormat_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstIOFormat.DoubleClick
        ' A double-click goes through the same checks and write-back as the OK button; the handler
        ' never reads sender or e, so passing Nothing is harmless.
        btnOK_Click(Nothing, Nothing)
    End Sub

    Private Sub IOFormat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim currentRow As String() 'each row read
        Dim currentField As String 'each field read in a row
        Dim IOFmtSelect As String
        Dim lf As String = strIOFormatFile
        Dim x, y As Integer, ZAbsBin As String, ZHex As String, f42 As String, TekHexBin As String, StringIndex As String
        Dim arrLines() As String, numLines As Integer, MasterIndex As Integer, ProdLevel As Integer, Index As Integer
        Dim IONotes As String
        'If file not found
        If Not My.Computer.FileSystem.FileExists(lf) Then
            Beep2()
            MsgBox("I/O Format File not found!", CriticalOKOnly, "Get 'IOFormats2.csv' Format File")
        Else
            ' The file is read twice: once here only to count lines for sizing the array, then
            ' again by the parser for the fields.
            arrLines = IO.File.ReadAllLines(lf)
            numLines = arrLines.Length
            ' Row and column 0 stay unused because filling starts at (1,1); a row with more than
            ' six fields would index past the array and fall to the outer Catch, which aborts the
            ' load.
            ReDim IOFormat(numLines, 6)

            lstIOFormat.Items.Clear()

            'Read each IO Format Entry.
            DecProgTest = 0
            GetProgTest()
            Try
                Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(lf)
                    parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                    parser.SetDelimiters(",")
                    'Assume that all fields start and stop in quotes.
                    parser.HasFieldsEnclosedInQuotes = True
                    x = 1
                    y = 1
                    While Not parser.EndOfData
                        Try
                            currentRow = parser.ReadFields()
                            For Each currentField In currentRow
                                ' Column 1 is the format name, 2 the format code, 3 a hex mask and
                                ' 4 the byte limit, as used by the filter below.
                                IOFormat(x, y) = currentField
                                y += 1
                            Next
                            x += 1
                            y = 1
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            Beep2()
                            ' A malformed line is skipped without advancing x, so the next good
                            ' row takes its slot.
                            MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                        End Try
                    End While

                End Using
            Catch Ex As Exception
                Beep2()
                MsgBox("Error reading IO Format File '" & lf & vbCrLf & "Will abort!", CriticalOKOnly, "Error Reading IOFormat file")
                Exit Sub
            End Try
            'process
            y = 0

            ZAbsBin = "91"
            ZHex = "92"
            f42 = "14"
            TekHexBin = "17"
            ' Stag3000 swaps in its own codes for three of the application-specific formats;
            ' TekHexBin keeps "17".
            If strModel = "Stag3000" Then ZAbsBin = "0" : ZHex = "1" : f42 = "3"


            For MasterIndex = 1 To numLines
                ' Rows whose name starts with "~" are never listed.
                If (Strings.Left(IOFormat(MasterIndex, 1), 1) = "~") Then GoTo NextIndex
                StringIndex = IOFormat(MasterIndex, 3)
                Index = Convert.ToInt32(StringIndex, 16)     ' Convert hex to decimal.
                ' A row passes only if every bit set in DecProgTest is also set in its mask, e.g.
                ' mask "1F" (31) And 5 = 5 passes, while mask "02" (2) And 5 = 0 fails.
                ProdLevel = Index And DecProgTest
                If (ProdLevel = DecProgTest) Then
                    If LogicDevice Then
                        ' Logic devices are offered only the four application-specific codes.
                        If ((IOFormat(MasterIndex, 2) = ZAbsBin) Or (IOFormat(MasterIndex, 2) = ZHex) Or (IOFormat(MasterIndex, 2) = f42) Or (IOFormat(MasterIndex, 2) = TekHexBin)) Then
                            lstIOFormat.Items.Add(IOFormat(MasterIndex, 2) & ", " & IOFormat(MasterIndex, 1) & ", " & IOFormat(MasterIndex, 4))
                            y += 1
                        End If
                        'Allows selection of both STAG3000 MotMZHex & all bin formats.
                        If (strModel = "Stag3000") And ((IOFormat(MasterIndex, 2) = f42) Or (IOFormat(MasterIndex, 2) = ZHex)) Then
                            lstIOFormat.Items.Add(IOFormat(MasterIndex, 2) & ", " & IOFormat(MasterIndex, 1) & ", " & IOFormat(MasterIndex, 4))
                            y += 1
                        End If
                    Else
                        'FORD logic remove "9','7','80'
                        If (strModel = "Series 22A+FORD") Then If ((Strings.Left(IOFormat(MasterIndex, 2), 1) = "9" Or Strings.Left(IOFormat(MasterIndex, 2), 1) = "7" Or Strings.Left(IOFormat(MasterIndex, 2), 2) = "80")) Then GoTo NextIndex
                        ' Non-logic devices get every code except the four application-specific
                        ' ones.
                        If (IOFormat(MasterIndex, 2) <> ZAbsBin) And (IOFormat(MasterIndex, 2) <> ZHex) And (IOFormat(MasterIndex, 2) <> f42) And (IOFormat(MasterIndex, 2) <> TekHexBin) Then 'Not application specific format.
                            If (IOFormat(MasterIndex, 2) = "16") Then 'Absolute Binary not directly supported.
                                ' The " * !" marker ties format 16 to the note built below saying
                                ' the programmer lacks it.
                                lstIOFormat.Items.Add(IOFormat(MasterIndex, 2) & ", " & IOFormat(MasterIndex, 1) & " * !, " & IOFormat(MasterIndex, 4))
                            Else
                                lstIOFormat.Items.Add(IOFormat(MasterIndex, 2) & ", " & IOFormat(MasterIndex, 1) & ", " & IOFormat(MasterIndex, 4))
                            End If
                            y += 1 'Increments ONLY when IO Code is added to list.
                        End If
                    End If
                End If
NextIndex:
            Next
            ' Non-logic devices get record-length entry and a model-specific note; logic devices
            ' get neither.
            If Not LogicDevice Then  'Enable Rec length entry bor none-Logic Devices.
                mtxtRecLength.Enabled = True
                Label5.Enabled = True
                Label6.Enabled = True
                IONotes = "*NOTE:" & vbCrLf & "Programmer doesn't support Format 16 (Absolute Binary)."
                If (strModel = "201" Or strModel = "280" Or strModel = "Model 60") Then
                    IONotes = IONotes & vbCrLf & "PL2260 converts to/from Format 87"
                    IONotes = IONotes & " increasing the byte count between PL2260 and Programmer."
                ElseIf (strModel = "Stag3000") Then
                    IONotes = "'Z' converts Stag Binary(A) to Absolute Binary" & vbCrLf & "to/from computer. But, with Xon/Xoff Handshake,"
                    IONotes = IONotes & "suggest IOFormat 'X' which converts Extended Tek Hex(7) to Absolute Binary(Z) files to/from computer."
                ElseIf (strModel = "Minato1866") Then
                    IONotes = IONotes & vbCrLf & "PL2260 converts to/from Format 07"
                    IONotes = IONotes & " increasing the byte count between PL2260 and Programmer."
                ElseIf (strModel = "Digelec804-5") Then
                    IONotes = IONotes & vbCrLf & "PL2260 converts to/from Format 31"
                    IONotes = IONotes & " increasing the byte count between PL2260 and Programmer."
                Else
                    ' Model 288 keeps the default note but still has record-length entry turned
                    ' off.
                    If strModel = "288" Then
                        mtxtRecLength.Enabled = False
                        Label5.Enabled = False
                        Label6.Enabled = False
                    End If
                    IONotes = IONotes & vbCrLf & "PL2260 converts to/from Format 10"
                    IONotes = IONotes & " slightly increasing the byte count between PL2260 and Programmer."
                End If
                ' These three cases replace the note built above entirely.
                If bUniFamily Then
                    lblIONotes.Text = "*NOTE:" & vbCrLf & "UniFamily supports IO Format 16 (Absolute Binary)."
                ElseIf strModel = "Minato1890A" Then
                    lblIONotes.Text = "*NOTE:" & vbCrLf & "Minato 1890A supports IO Format 0C " & vbCrLf & "(Absolute Binary)."
                ElseIf InStr(strModel, "XPRO1") Then
                    lblIONotes.Text = "*NOTE:" & vbCrLf & "Logic Devices XPRO-1 supports IO Format 16" & vbCrLf & "(Absolute Binary)."
                Else
                    lblIONotes.Text = IONotes
                End If
            Else
                lblIONotes.Enabled = False
                mtxtRecLength.Enabled = False
                Label5.Enabled = False
                Label6.Enabled = False
            End If

            ' y counts only the items actually added, so this shows the number of formats offered.
            txtNumbFormats.Text = y
            ' The main menu text was written by btnOK_Click and starts with the two-character
            ' code, so this matches list items by that code.
            IOFmtSelect = Strings.Left(frmMainMenu.txtIOFormat.Text, 2)
            'Pre-highlight previously selected IO Format.

            If (IOFmtSelect <> "") And (IOFmtSelect <> Nothing) Then
                For y = 0 To (lstIOFormat.Items.Count - 1)
                    Debug.Print(Strings.Left(lstIOFormat.Items.Item(y), 2))
                    If IOFmtSelect = Strings.Left(lstIOFormat.Items.Item(y), 2) Then
                        ' Only the first matching item is selected; selecting it raises
                        ' SelectedIndexChanged, which fills the byte-limit box.
                        lstIOFormat.SetSelected(y, True)
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim lastcomma As Integer, SelectedFormat As String
        ' Cleared first so FormatChanged is True only after a format has really been chosen.
        FormatChanged = False
        If lstIOFormat.SelectedItem Is Nothing Then
            Beep2()
            MsgBox("No Format was Selected!", CriticalOKOnly, "Select IO Format")
        Else
            ' The first two characters of an item are its format code, as the list items are built
            ' in IOFormat_Load.
            SelectedFormat = Strings.Left(lstIOFormat.SelectedItem, 2)
            If strModel = "GangPak" Or strModel = "UniPak" Or strModel = "UniPak2" Or strModel = "UniPak2B" Then
                If SelectedFormat = "87" Or SelectedFormat = "88" Or SelectedFormat = "89" Or SelectedFormat = "90" Or SelectedFormat = "95" Or SelectedFormat = "96" Then
                    MsgBox("Caution: Format not supported by System 17 & 19 Mainframes!", CriticalOKOnly, "System 17/19 Format Notice")
                End If
            End If
            ' The last comma separates the byte limit, e.g. "16, Absolute Binary * !, 1FFFF"
            ' stores "16, Absolute Binary * !" in the main menu.
            lastcomma = InStrRev(lstIOFormat.Text, ",")
            frmMainMenu.txtIOFormat.Text = Mid(lstIOFormat.Text, 1, lastcomma - 1)
            FormatChanged = True
            Beep2()
            Close()
        End If
    End Sub

    Private Sub lstIOFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstIOFormat.SelectedIndexChanged
        Dim ByteLimit As String, HexByteLimit As String, lastcomma As Integer, lf As String = "IOFormats2.csv", DecByteLimit As Int64
        If strModel = "Stag3000" Then lf = "StagIOFormats.csv"
        lastcomma = InStrRev(lstIOFormat.Text, ",")
        ' Takes the trimmed text after the last comma, i.e. the byte limit column of the selected
        ' row.
        ByteLimit = Trim(Mid(lstIOFormat.Text, lastcomma + 1, Len(lstIOFormat.Text) - lastcomma))
        txtByteLimit.Text = ByteLimit
        ' Apart from "n/a" and "unsure", the byte limit column has to hold hex digits, since it is
        ' parsed as base 16 here.
        If ByteLimit <> "n/a" And ByteLimit <> "unsure" Then
            HexByteLimit = ByteLimit
            DecByteLimit = Convert.ToInt64(HexByteLimit, 16)
            ' Appends the decimal value, e.g. "1FFFF" becomes "1FFFF; 131,071".
            txtByteLimit.Text = txtByteLimit.Text & "; " & DecByteLimit.ToString("#,##0")
        End If
    End Sub

    Private Sub mtxtRecLength_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtxtRecLength.LostFocus
        'Do not allow record length > 252.
        If Val(mtxtRecLength.Text) > 252 Then
            Beep2()
            MsgBox("Must be less than 253 - suggest 128 (80hex).", CriticalOKOnly, "Record Length")
            ' Clearing the field, rather than clamping it, leaves no value for the record length.
            mtxtRecLength.Text = ""
        End If
    End Sub

    Private Sub btnChangeFileExtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeFileExtn.Click
        'Allow change/add/delete of Data file extensions per model.
        frmIOFmtExtensions.ShowDialog()
    End Sub
End Class
