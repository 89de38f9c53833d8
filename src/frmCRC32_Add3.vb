' Adds a CRC32 record to a text file and keeps that file sorted. On load, the form lists the
' CRC32_*.txt files in the user settings folder in ListBox1. Both save handlers check the typed
' CRC32 and build one record of the form "0xAB12CD34;U12;Game(Mfg)". They append it to the path in
' txtFileName, then read back every non-blank line, sort the lines and rewrite the whole file. The
' selected-file handler also requires a list selection and a non-empty IC field. Both handlers
' close the form after trying to save, whether or not the save worked.
Imports System.IO

Public Class frmCRC32_Add3

    ''' <summary>
    ''' Scratch value used only by the load loop to find where the folder part of each path ends.
    ''' </summary>
    Private intSlashPosition As Integer = 0
    Private sPath As String = ""

    Private Sub btnSaveCRC32_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveCRC32.Click

        Dim strFilePath As String
        Dim CRC As String = ""
        Dim strLine As String
        Dim Line As Object
        Dim sw As StreamWriter
        Dim sr As StreamReader


        ' Exactly ten characters are expected: the "0x" prefix plus eight hex digits.
        If Len(txtCRC32.Text) <> 10 Then
            MsgBox("Incorrect number of characters entered. Should be exactly 10.", CriticalOKOnly, "CRC32 Input Error")
            Exit Sub
        End If
        ' Changing "X" to "x" lets a "0X" prefix pass the prefix check below.
        txtCRC32.Text = Replace(txtCRC32.Text, "X", "x")

        If Mid(txtCRC32.Text, 1, 2) <> "0x" Then
            MsgBox("CRC32 entry must begin with '0x'", CriticalOKOnly, "CRC32 Input Error")
            Exit Sub
        End If

        ' Only the eight digits after the prefix are passed to TestForHex.
        CRC = (Mid(txtCRC32.Text, 3, 8))
        If TestForHex(CRC) Is "FAIL" Then
            MsgBox("CRC32 entry contains non-Hex characters. Please correct", CriticalOKOnly, "CRC32 Input Error")
            Exit Sub
        End If

        ' Stores the value in a fixed form, so "0xab12cd34" becomes "0xAB12CD34".
        txtCRC32.Text = "0x" & UCase(Mid(txtCRC32.Text, 3, 8))

        CRC = txtCRC32.Text & ";" & txtIC.Text & ";" & txtGame.Text & "(" & txtMfg.Text & ")"

        ' The record has already been built by this point, but nothing is written unless this
        ' check passes.
        If txtGame.Text = "" Or txtGame.Text Is Nothing Then
            MsgBox("Game/Model field must have an entry. Please correct", CriticalOKOnly, "Game/Model Input Error")
            Exit Sub
        End If

        strFilePath = txtFileName.Text

        Try
            ' The record is appended with no line break. Because the rewrite below ends every line
            ' with a newline, the next append starts on a line of its own.
            File.AppendAllText(strFilePath, CRC)
            'create the reader-stream
            sr = New StreamReader(strFilePath)
            strLine = ""
            Dim SortedList As New ArrayList
            'read until Null-string
            Do
                'read one line
                strLine = sr.ReadLine
                ' VB compares Nothing as equal to "", so the second test raises no error once the
                ' end of the file is reached. Blank lines are dropped, while duplicate records are
                ' kept.
                If strLine IsNot Nothing And strLine <> "" Then
                    'if there is a line => add it!
                    SortedList.Add(strLine)
                End If
            Loop Until strLine Is Nothing
            'sort the list
            SortedList.Sort()
            'close the file and free the handle
            sr.Close()

            'open the already existing file for writing!
            sw = New StreamWriter(strFilePath)
            'loop through all sorted lines
            For Each Line In SortedList
                'write one line
                sw.WriteLine(Line)
            Next
            'close the stream
            sw.Close()
            Beep2()
        Catch exc As Exception
            MsgBox("Save Error" & vbCrLf & exc.Message, CriticalOKOnly, "Save Error")
        End Try
        ' Runs after a failed save too, so the form closes either way.
        Me.Close()

    End Sub

    Private Sub frmCRC32_Add_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fi As String

        lblFilePath.Text = strUserSettingsDir

        ' Takes the text after the last backslash. For "C:\S\CRC32_a.txt", InStrRev gives 4, and
        ' Mid from 5 for 12 characters gives "CRC32_a.txt".
        For Each fi In System.IO.Directory.GetFileSystemEntries(strUserSettingsDir, "CRC32_*.txt")
            intSlashPosition = InStrRev(fi, "\")
            ListBox1.Items.Add(Mid(fi, intSlashPosition + 1, Len(fi) - intSlashPosition))
        Next

    End Sub


    Private Sub btnSaveSelected_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveSelected.Click

        Dim strFilePath As String
        Dim CRC As String
        Dim strLine As String
        Dim Line As Object
        Dim sw As StreamWriter
        Dim sr As StreamReader

        ' SelectedIndex is -1 when nothing is selected. The write path still comes from
        ' txtFileName, not from the list item.
        If ListBox1.SelectedIndex = -1 Then
            MsgBox("No file name has been selected.", CriticalOKOnly, "No File Selected")
            Exit Sub
        End If

        CRC = ""

        If Len(txtCRC32.Text) <> 10 Then
            MsgBox("Incorrect number of characters entered. Should be exactly 10.", CriticalOKOnly, "CRC32 Input Error")
            Exit Sub
        End If
        txtCRC32.Text = Replace(txtCRC32.Text, "X", "x")

        If Mid(txtCRC32.Text, 1, 2) <> "0x" Then
            MsgBox("CRC32 entry must begin with '0x'", CriticalOKOnly, "CRC32 Input Error")
            Exit Sub
        End If

        CRC = (Mid(txtCRC32.Text, 3, 8))
        If TestForHex(CRC) Is "FAIL" Then
            MsgBox("CRC32 entry contains non-Hex characters. Please correct", CriticalOKOnly, "CRC32 Input Error")
            Exit Sub
        End If

        txtCRC32.Text = "0x" & UCase(Mid(txtCRC32.Text, 3, 8))

        CRC = txtCRC32.Text & ";" & txtIC.Text & ";" & txtGame.Text & "(" & txtMfg.Text & ")"

        ' Unlike the other save handler, this one also requires the IC field before writing.
        If txtIC.Text = "" Or txtIC.Text Is Nothing Then
            MsgBox("IC Designation or PCB Location field must have an entry. Please correct", CriticalOKOnly, "Game/Model Input Error")
            Exit Sub
        End If

        If txtGame.Text = "" Or txtGame.Text Is Nothing Then
            MsgBox("Game/Model field must have an entry. Please correct", CriticalOKOnly, "Game/Model Input Error")
            Exit Sub
        End If

        strFilePath = txtFileName.Text

        Try
            ' Uses the same append, read, sort and rewrite steps as btnSaveCRC32_Click, so any
            ' change to the file format must be made in both handlers.
            File.AppendAllText(strFilePath, CRC)
            'create the reader-stream
            sr = New StreamReader(strFilePath)
            strLine = ""
            Dim SortedList As New ArrayList
            'read until Null-string
            Do
                'read one line
                strLine = sr.ReadLine
                If strLine IsNot Nothing And strLine <> "" Then
                    'if there is a line => add it!
                    SortedList.Add(strLine)
                End If
            Loop Until strLine Is Nothing
            'sort the list
            SortedList.Sort()
            'close the file and free the handle
            sr.Close()

            'open the already existing file for writing!
            sw = New StreamWriter(strFilePath)
            'loop through all sorted lines
            For Each Line In SortedList
                'write one line
                sw.WriteLine(Line)
            Next
            'close the stream
            sw.Close()
            Beep2()
        Catch exc As Exception
            MsgBox("Save Error" & vbCrLf & exc.Message, CriticalOKOnly, "Save Error")
        End Try

        Me.Close()

    End Sub


End Class
