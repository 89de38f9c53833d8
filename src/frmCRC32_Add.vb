Imports System.IO
Imports System.Text

Public Class frmCRC32_Add
    Dim intSlashPosition As Int32 = 0
    Dim sPath As String = ""

    Private Sub frmCRC32_Add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim fileName As String
        Dim fileList As String()

        fileList = Directory.GetFileSystemEntries(strUserSettingsDir, "*.CRC")
        For Each fileName In fileList
            intSlashPosition = InStrRev(fileName, IO.Path.DirectorySeparatorChar)

            ' Keeps only the part after the last separator. For example, "C:\S\a.CRC" has its
            ' slash at 5 and length 10, so Mid(6, 5) gives "a.CRC".
            ListBox1.Items.Add(Mid(fileName, intSlashPosition + 1, Len(fileName) - intSlashPosition))
        Next fileName

        txtPath.Text = strUserSettingsDir

        ' The signature box is read-only, so focus starts on the IC field.
        txtIC.Select()
    End Sub

    Private Sub btnSaveCRC32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCRC32.Click
        Dim targetFile As String
        Dim writeStr As String 'whole line of data to be written when "SAVE" is clicked. Contains CRC data and details data
        Dim sCRC32 As String 'crc32 signature string
        Dim strLines As ArrayList 'only used for sorting before saving
        Dim reader As StreamReader, writer As StreamWriter
        Dim strline As String
        Dim obj As Object
        'Write signature to file
        'get the name of that file from listbox1selection
        'append the line to the file

        If ListBox1.SelectedIndex = -1 Then
            MsgBox("No file name has been selected.", CriticalOKOnly, "No File Selected")
            Exit Sub
        End If
        sCRC32 = ""
        ' Ten characters means "0x" plus exactly eight hex digits.
        If Len(txtCRC32.Text) <> 10 Then
            MsgBox("Incorrect number of characters entered. Should be exactly 10.", CriticalOKOnly, "CRC32 Input Error")
            Exit Sub
        Else
            ' Turns "0X" into "0x" so either prefix passes the check below.
            txtCRC32.Text = Replace(txtCRC32.Text, "X", "x")
            If Mid(txtCRC32.Text, 1, 2) <> "0x" Then
                MsgBox("CRC32 entry must begin with '0x'", CriticalOKOnly, "CRC32 Input Error")
                Exit Sub
            Else
                sCRC32 = Mid(txtCRC32.Text, 3, 8)
                If TestForHex(sCRC32) = "FAIL" Then
                    MsgBox("CRC32 entry contains non-Hex characters. Please correct", CriticalOKOnly, "CRC32 Input Error")
                    Exit Sub
                Else
                    ' Only the eight digits are uppercased, so the prefix stays "0x".
                    txtCRC32.Text = "0x" & UCase(Mid(txtCRC32.Text, 3, 8))

                    ' Record format is "0xHEX;IC;Game(Mfg)", for example
                    ' "0xB493A01C;9.ic93;Pac-Man(Midway)". An empty manufacturer still writes
                    ' "()".
                    sCRC32 = txtCRC32.Text & ";" & txtIC.Text & ";" & txtGame.Text & "(" & txtMfg.Text & ")"

                    If txtIC.Text = "" Or txtIC.Text Is Nothing Then
                        MsgBox("IC Designation or PCB Location field must have an entry. Please correct", CriticalOKOnly, "Game/Model Input Error")
                        Exit Sub
                    End If
                    If txtGame.Text = "" Or txtGame.Text Is Nothing Then
                        MsgBox("Game/Model field must have an entry. Please correct", CriticalOKOnly, "Game/Model Input Error")
                        Exit Sub
                    End If
                    ' The leading CrLf starts the record on its own line even when the file has no
                    ' trailing newline, as in a newly created table's header. The blank line this
                    ' can leave is dropped by the sort below.
                    writeStr = vbCrLf & sCRC32
                End If
            End If
        End If

        targetFile = ListBox1.SelectedItem
        ' strUserSettingsDir is joined with no separator here, so it must end with a separator.
        targetFile = strUserSettingsDir & targetFile

        'Writes the whole text line
        File.AppendAllText(targetFile, writeStr)

        Try
            'Sorts the saved file:
            reader = New StreamReader(targetFile)
            strline = ""
            strLines = New ArrayList()
            'Read, sort, write file
            Do
                strline = reader.ReadLine()
                ' Empty lines are skipped so repeated saves do not pile up blank lines.
                If (Not (strline Is Nothing) And strline <> "") Then
                    strLines.Add(strline)
                End If
            Loop While Not strline Is Nothing
            ' The whole file, header comment lines included, is rewritten in this sorted order.
            strLines.Sort()
            reader.Close()

            'Open file for writing
            writer = New StreamWriter(targetFile)
            For Each obj In strLines
                writer.WriteLine(obj)
            Next obj
            writer.Close()

            Call Beep2()
        Catch ex As Exception
            MsgBox("Save Error" & vbCrLf & ex.Message, CriticalOKOnly, "Save Error")
            Exit Sub
        End Try
        MsgBox("CRC32 Signature saved.", InfoOKOnly, "CRC32 saved")
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTbl.Click
        'Add a new table and save in user settings directory
        Dim tableFileName As String
        Dim fs As FileStream
        Dim filePath As String

        'Check if entry made in create file txtbox
        If txtNewTableName.Text = "" Or txtNewTableName.Text = Nothing Then
            MsgBox("Must Enter Filename.", CriticalOKOnly, "Missing Filename")
            Exit Sub
        End If

        'Filename only is stored in tableFileName var. Add an extension:
        tableFileName = txtNewTableName.Text & ".CRC"
        'FilePath is added to user settings path:
        filePath = strUserSettingsDir & tableFileName

        ' File.Create below would truncate an existing table, so a duplicate name is refused
        ' first.
        If File.Exists(filePath) Then
            Call Beep2()
            MsgBox("That File name exists already.", CriticalOKOnly, "Duplicate Filename")
            Exit Sub
        End If

        fs = File.Create(filePath)

        'Writes the guide lines for users
        Dim fileLine As String = ";*User CRC32B Additions" & vbCrLf & ";Format as per example below - use semicolons separators"
        Dim info As Byte() = New UTF8Encoding(True).GetBytes(fileLine)
        fs.Write(info, 0, info.Length)

        fs.Close()
        Call Beep2()
        MsgBox("New CRC32 File name created.", InfoOKOnly, "CRC32 File Created")

        txtNewTableName.Text = ""
        ListBox1.Items.Clear()

        'Update all files in listbox
        Dim fileName As String
        Dim fileList As String()

        fileList = Directory.GetFileSystemEntries(strUserSettingsDir, "*.CRC")
        For Each fileName In fileList
            intSlashPosition = InStrRev(fileName, IO.Path.DirectorySeparatorChar)

            ListBox1.Items.Add(Mid(fileName, intSlashPosition + 1, Len(fileName) - intSlashPosition))
        Next fileName

        ' Changing tabs raises SelectedIndexChanged, which moves focus to txtIC.
        TabControl1.SelectedIndex = 0

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            txtIC.Select()
        End If

        If TabControl1.SelectedIndex = 1 Then
            txtNewTableName.Select()
        End If
    End Sub

    Private Sub txtCRC32_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCRC32.TextChanged

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
