Public Class frmIOFmtExtensions
    Dim sortColumn As Integer = -1
    Dim strFilename As String
    Dim strHeaderRow() As String
    Dim FmtCodeSelectedDataIO(50) As Byte
    Dim FmtCodeAllDataIO(100) As Byte
    ''' <summary>
    ''' This fills FmtCodeSelectedDataIO with the format codes from IOFormats2.csv whose hex field
    ''' matches DecProgTest.
    ''' </summary>
    Private Sub DataIOModels()
        'Purpose: available databoxes may be different.
        'Caveat: data boxes must appear in the same ORDER in FormatScreen as the IOFormats file
        ReDim FmtCodeSelectedDataIO(50)                                    'This is probably not needed
        Dim intCountCSVFile As Integer = System.IO.File.ReadAllLines("IOFormats2.csv").Length
        Dim intCount As Integer = 0
        Dim intFld As Integer = 0
        Dim strExtn_Code As Integer = 0
        Dim intExtnCode As Integer = 0
        'Extract data factors from file
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser("IOFormats2.csv")
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            strHeaderRow = MyReader.ReadFields                                 'header row - ignore
            Dim currentRow As String()
            While Not MyReader.EndOfData     'read till end of file
                Try
                    currentRow = MyReader.ReadFields                          'read current row 
                    For Each currentField As String In currentRow             'for ... next all array elements
                        ' A field starting with "~" abandons the rest of this row.
                        If Mid(currentField, 1, 1) = "~" Then Exit For
                        If intFld = 1 Then intExtnCode = CInt(currentField)
                        If intFld = 2 Then
                            ' Field 2 is hex. Example: "1C" becomes 28. If DecProgTest were 4,
                            ' then 28 And 4 = 4 and the row is kept. Every bit of DecProgTest must
                            ' be set.
                            strExtn_Code = Convert.ToInt32(currentField, 16)             'convert to decimal so we can mask it
                            If (strExtn_Code And DecProgTest) = DecProgTest Then    'mask only extension code
                                ' Field 1 must fit in a Byte (0 to 255), or the assignment throws.
                                FmtCodeSelectedDataIO(intCount) = intExtnCode
                                intCount = intCount + 1
                                intFld = 0  'new row
                                Continue While
                            End If
                        End If                      'cycle thru 12-15 databoxes for each format
                        intFld = intFld + 1         'first field
                    Next
                    intFld = 0  'new row
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
            ' This trims the array to the selected codes only. With no matches it becomes an empty
            ' array.
            ReDim Preserve FmtCodeSelectedDataIO(intCount - 1)                            'looses data
        End Using
    End Sub

    Private Sub frmIOFmtExtensions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If strModel = "Minato1866" Then
            strFilename = "M1866IOExtns.csv"
        ElseIf strModel = "Minato1890A" Then
            strFilename = "M1890AIOExtns.csv"
        ElseIf strModel = "Digelec804-5" Then
            strFilename = "Digelec804-5IOExtns.csv"
        ElseIf strModel = "Stag3000" Then
            strFilename = "Stag3000IOExtns.csv"
        ElseIf InStr(strModel, "XPRO1") <> 0 Then
            strFilename = "LogDev-XPRO1IOExtns.csv"                     'NOTA BENE: Do NOT confuse with similar file names
        Else
            strFilename = "IOExtensions.csv"
        End If

        Dim intRowCount, intNumFmts, intFld, intRow, intCount As Integer
        Dim strExtnCode As Integer
        Dim strFilename2 As String
        strExtnCode = DecProgTest
        ' A copy in the user settings folder takes precedence over the one in the startup folder.
        strFilename2 = strUserSettingsDir & strFilename
        If My.Computer.FileSystem.FileExists(strFilename2) Then
            strFilename = strFilename2
        Else
            strFilename = strAppStartUpPath & IO.Path.DirectorySeparatorChar & strFilename
            If Not My.Computer.FileSystem.FileExists(strFilename) Then
                Beep2()
                MsgBox("Settings File not found!", CriticalOKOnly, "Get 'Settings.txt' File")
                Exit Sub
            End If
        End If
        txtFileName.Text = strFilename

        'This is for 'standard' PL2260 file
        If Mid(strFilename, Len(strFilename) - 16 + 1, 16) = "IOExtensions.csv" Then
            DataIOModels()
        End If
        intRowCount = 0
        intFld = 0
        intCount = 0
        DataGridView1.Rows.Clear()

        intRow = System.IO.File.ReadAllLines(strFilename).Length           'Sets array size
        ' The size comes from the total line count including the header, so there is one spare
        ' row.
        Dim strArray(intRow, 5) As String
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFilename)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            strHeaderRow = MyReader.ReadFields
            Dim currentRow As String()
            While Not MyReader.EndOfData
                Try
                    currentRow = MyReader.ReadFields                          'read current row 
                    For Each currentField As String In currentRow             'for ... next all array elements
                        ' Rows with more than six fields overflow strArray. Only
                        ' MalformedLineException is caught here.
                        strArray(intRowCount, intFld) = currentField          'save for overwriting file
                        intFld = intFld + 1
                    Next
                    If Mid(strFilename, Len(strFilename) - 16 + 1, 16) = "IOExtensions.csv" Then
                        For intCount = 0 To FmtCodeSelectedDataIO.Length - 1
                            ' A row is added once for each matching entry, so a duplicated code
                            ' shows the row twice.
                            If strArray(intRowCount, 1) = CStr(FmtCodeSelectedDataIO(intCount)) Then
                                Me.DataGridView1.Rows.Add(New String() {strArray(intRowCount, 0), strArray(intRowCount, 1), strArray(intRowCount, 2), strArray(intRowCount, 3), strArray(intRowCount, 4)})
                            End If
                        Next
                    Else
                        Me.DataGridView1.Rows.Add(New String() {strArray(intRowCount, 0), strArray(intRowCount, 1), strArray(intRowCount, 2), strArray(intRowCount, 3), strArray(intRowCount, 4)})
                    End If
                    intFld = 0
                    intRowCount = intRowCount + 1
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
        End Using
        lblFmtCount.Text = "Formats: " & DataGridView1.RowCount
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The model-specific files never contain this name, so only the generic file is merged
        ' line by line.
        If InStr(strFilename, "IOExtensions.csv") <> 0 Then
            Dim NxtLine, strSrc, result As String
            Dim strTemp() As String
            Dim strGridLines() As String
            Dim intPtr As Integer
            strSrc = ""
            strSrc = My.Computer.FileSystem.ReadAllText(strFilename).TrimEnd()
            strTemp = strSrc.Split(vbLf)           'lineQ
            intPtr = 0

            DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
            DataGridView1.SelectAll()
            result = DataGridView1.GetClipboardContent().GetText().TrimEnd().Replace(vbLf & vbTab, vbLf).TrimStart(ControlChars.Tab) 'Gets contents of DataGridView1, including column headers but not Mono's hidden row headers...
            result = result.Replace(vbTab, ",")    '    ... and converts to CSV format
            strGridLines = result.Split(vbLf)           'Moves inserted lines to the line array
            For Each NxtLine In strGridLines
                Debug.WriteLine(NxtLine)
                ' This skips the header row and any line that does not start with a number.
                If Not (IsNumeric(Strings.Left(NxtLine, 2))) Then GoTo nextLine
                ' A grid line counts as unchanged only when the source text contains it followed
                ' by a comma, meaning the source row has at least one more field. Unchanged lines
                ' leave strTemp untouched.
                If InStr(strSrc, NxtLine & ",") = 0 Then   'look for changed line
                    For Each rowitem In strTemp       'for each line in formats array
                        If Not (IsNumeric(Strings.Left(rowitem, 2))) Then
                            intPtr = intPtr + 1
                        Else
                            ' The whole source line that starts with the grid line's index and
                            ' code is replaced, so any source fields past the fifth column are
                            ' dropped.
                            If rowitem.StartsWith(String.Join(",", NxtLine.Split(","c), 0, 2) & ",") Then   'check field 1 & 2, both
                                rowitem = NxtLine
                                strTemp(intPtr) = NxtLine
                                intPtr = 0
                                GoTo nextA
                            End If
                            intPtr = intPtr + 1
                        End If
                    Next
nextA:              intPtr = 0
                End If
nextLine:
            Next
            System.IO.File.WriteAllLines(strFilename, strTemp)
            GoTo skip
        End If

        'This replaces the file contents with DataGridView1
        DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        ' SelectAll is required because GetClipboardContent copies only selected cells. The header
        ' row is included because of the copy mode; the row-header column Mono adds is dropped.
        DataGridView1.SelectAll()
        System.IO.File.WriteAllText(strFilename, DataGridView1.GetClipboardContent().GetText().TrimEnd.Replace(vbLf & vbTab, vbLf).TrimStart(ControlChars.Tab))
        DataGridView1.ClearSelection()
        Dim strTemp3 As String
        strTemp3 = System.IO.File.ReadAllText(strFilename)
        strTemp3 = strTemp3.Replace(vbTab, ",")
        ' The tab-separated clipboard text is rewritten as CSV, header row included.
        System.IO.File.WriteAllText(strFilename, strTemp3)
skip:   Beep2()
        MsgBox("File Extensions saved!", InfoOKOnly, "Extensions Saved")
        Me.Close()
    End Sub
End Class
