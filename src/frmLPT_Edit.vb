''' <summary>
''' Loads a comma-delimited list of LPT port names and base addresses into a grid, lets the user
''' edit it, then checks the rows and writes them back. Load looks for the file in the user settings
''' folder first and falls back to the startup folder, keeping the chosen path in strFilename so
''' that save overwrites the same file. Save checks every row before writing anything, rebuilds the
''' text with a fixed header line, refreshes the main menu's port listing and closes. Cell editors
''' force upper case as the user types.
''' </summary>
Public Class frmLPT_Edit
    Private sortColumn As Integer = -1
    Dim strFilename As String
    Dim strHeaderRow() As String
    Private Sub frmLPT_Edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim intIndex As Integer = 0
        Dim c As Integer
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim forx As Integer = 0
        Dim strLetter As String

        Dim strReadFile As String
        strFilename = "LPT_Ports.txt" '''''''''''''See routine btnLstPorts_Click(sender,e)

        ' The copy in the user settings folder takes priority over the one beside the program.
        strReadFile = strUserSettingsDir & strFilename
        If My.Computer.FileSystem.FileExists(strReadFile) Then
            strFilename = strReadFile '''''''''''''''''''Overrides strFilename from main program
        Else
            strFilename = strAppStartUpPath & IO.Path.DirectorySeparatorChar & strFilename
            If Not My.Computer.FileSystem.FileExists(strFilename) Then
                Beep2()
                MsgBox("LPT Ports File not found!", CriticalOKOnly, "Edit '_LPT_Ports.txt' File")
                Exit Sub
            End If
        End If

        DataGridView1.Rows.Clear()
        ' The count includes the header line, so the array has at least one spare row.
        c = IO.File.ReadAllLines(strFilename).Length
        Dim intListPorts(c, 2) As String ''''''Create list array - AND ADDRESS AND DECODE VALUE!!!

        Using TextFieldParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFilename)
            TextFieldParser.TextFieldType = FileIO.FieldType.Delimited
            TextFieldParser.SetDelimiters(",")
            ' The header is read first so it never becomes a grid row.
            strHeaderRow = TextFieldParser.ReadFields() ''''''Get column headers row
            While Not TextFieldParser.EndOfData
                Try
                    Dim currentRow As String() = TextFieldParser.ReadFields()
                    For Each strLetter In currentRow   ''''''''Get indiv ID & data, store to intlistports array
                        ' Only the first three fields of a line are kept, and only the first two
                        ' go into the grid.
                        If j > 2 Then Exit For
                        intListPorts(intIndex, j) = strLetter
                        j = j + 1
                    Next
                    DataGridView1.Rows.Add(intListPorts(intIndex, 0), intListPorts(intIndex, 1))
                    j = 0
                    intIndex = intIndex + 1
                Catch ex As FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While
        End Using
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Dim c As Integer = 0, ch As Integer = 0
        Dim strLPTnum As String, strAddress As String
        Dim strListPorts As String

        Dim strNewLPT As String
        Dim strNewAddress As String

        ' The loop stops one row short of the grid's last row, and any failure aborts the save
        ' before the file is touched.
        For i As Integer = ch To DataGridView1.RowCount - 2 '''Sanity checks here!
            ' For example, "lpt1" becomes "LPT1" and passes all three checks, while "LPTX" fails
            ' the numeric check.
            strLPTnum = UCase(CStr(DataGridView1.Rows(i).Cells("LPT").Value)) ''Is LPT contents OK?
            If Len(strLPTnum) < 4 Then
                MsgBox("In LPT column, Row " & CStr(i + 1) & " does not have at least 4 characters.", Module2260.CriticalOKOnly, "Missing characters")
                Exit Sub
            End If
            If Mid(strLPTnum, 1, 3) <> "LPT" Then
                MsgBox("In LPT column, Row " & (i + 1) & " does not begin with, or include, 'LPT'. Will abort.", Module2260.CriticalOKOnly, "Missing 'LPT'")
                Exit Sub
            End If
            If Not IsNumeric(Mid(strLPTnum, 4, Len(strLPTnum) - 3)) Then
                MsgBox("In LPT column, Row " & (i + 1) & " does not have proper LPT number. Will abort.", Module2260.CriticalOKOnly, "Improper LPT Number")
                Exit Sub
            End If

            ' For example, "0x378" has five characters and starts with "0X", so it passes and is
            ' cut to "378" for the hex test.
            strAddress = UCase(CStr(DataGridView1.Rows(i).Cells("Address").Value)) ''''''''''' Is the base address OK?
            If Len(strAddress) < 5 Then
                MsgBox("In Address column, Row " & (i + 1) & " does not have at least 5 characters.", Module2260.CriticalOKOnly, "Missing characters")
                Exit Sub
            End If
            If InStr(UCase(strAddress), "0X") = 0 Or Mid(strAddress, 1, 2) <> "0X" Then
                MsgBox("In Address column, Row " & (i + 1) & " does not begin with, or include, '0x'. Will abort.", Module2260.CriticalOKOnly, "Missing '0x'")
                Exit Sub
            End If
            Dim stest As String = "PASS"
            strAddress = Mid(strAddress, 3, Len(strAddress) - 2)  ''Take lead 0x off address
            stest = TestForHex(strAddress)
            If stest = "FAIL" Then
                MsgBox("In Address column, Row " & CStr(i + 1) & " does not end with valid hexadecimal numbervalue. Will abort.", Module2260.CriticalOKOnly, "Improper Hexadecimal")
                Exit Sub
            End If
        Next

        ' A fixed header replaces the one read at load, and each line ends with CR LF.
        strListPorts = "*LPT Name" & "," & "Address" & Chr(13) & Chr(10)

        For Each row As DataGridViewRow In DataGridView1.Rows
            ' The new-entry row holds no data and is left out of the file.
            If row.IsNewRow Then Continue For
            strNewLPT = UCase(CStr(row.Cells(0).Value))
            strNewAddress = row.Cells(1).Value.ToString
            ' For example, "0X3bc" is written as "0x3BC", with a lowercase prefix and uppercase
            ' digits.
            strNewAddress = "0x" & UCase(Mid(strNewAddress, 3, Len(strNewAddress) - 2)) ''Take lead 0x off, uppercase the rest
            strListPorts = strListPorts & strNewLPT & ", " & strNewAddress & Chr(13) & Chr(10)
        Next

        IO.File.WriteAllText(strFilename, strListPorts)
        Dim strTest As String = IO.File.ReadAllText(strFilename)  ''''''Didn't work without using new string
        Beep2()
        MsgBox("LPT Ports Saved! Edited ports now listed.", Module2260.InfoOKOnly, "LPT Ports Saved")
        ' The main menu's list is rebuilt from the newly saved file before this form closes.
        frmMainMenu.btnLstPorts_Click(Nothing, Nothing)
        Me.Close()
    End Sub

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        ' TryCast yields Nothing for editors that are not text boxes, so only text cells get
        ' forced to upper case.
        Dim tb As TextBox = TryCast(e.Control, TextBox)
        If (tb IsNot Nothing) Then
            tb.CharacterCasing = CharacterCasing.Upper
        End If
    End Sub
End Class
