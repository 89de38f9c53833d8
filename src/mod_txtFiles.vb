''' <summary>
''' MyDocuments asks the shell for the current user's Documents folder through the ANSI
''' SHGetFolderPath entry point. It returns that path, or an empty string when the call reports
''' failure. The two private functions each check one fixed path, a file and a folder, and show the
''' result in a message box.
''' </summary>
Module mod_txtFiles

    Declare Function SHGetFolderPath Lib "shfolder" Alias "SHGetFolderPathA" (ByVal hwndOwner As IntPtr, ByVal nFolder As Integer, ByVal hToken As IntPtr, ByVal dwFlags As Integer, ByVal pszPath As String) As Integer

    Public Function MyDocuments() As String
        ' 5 is the shell's CSIDL_PERSONAL folder id.
        Const csidl_Personal = 5

        Dim Result As Long
        Dim sPath As String
        MyDocuments = ""
        ' The API writes into this caller-supplied buffer of 260 characters, the classic path
        ' limit.
        sPath = Space(260)
        Result = SHGetFolderPath(IntPtr.Zero, csidl_Personal, IntPtr.Zero, 0, sPath)
        If Result = 0 Then 'Success!
            ' Cuts the padded buffer at the first null character, so the trailing spaces left by
            ' Space(260) are dropped.
            MyDocuments = Left(sPath, InStr(sPath, vbNullChar) - 1)
        End If
    End Function

    Private Function DetermineIfFileExists() As Integer
        Dim fiTemp As System.IO.FileInfo
        Dim strFilePath As String = "C:/text1.txt"

        ''this example determines whether or not the file text1.txt exists
        fiTemp = New System.IO.FileInfo(strFilePath)
        If fiTemp.Exists = False Then
            MessageBox.Show("File Not Found")
        Else
            MessageBox.Show("File Found. File was created on: " & fiTemp.CreationTime)
        End If
    End Function

    Private Function DetermineIfDirectoryExists() As Integer
        Dim diTemp As System.IO.DirectoryInfo
        Dim strDirectoryPath As String = "C:/temp"

        ''this example determines whether or not the folder temp exists
        diTemp = New System.IO.DirectoryInfo(strDirectoryPath)
        If diTemp.Exists = False Then
            MessageBox.Show("Directory Not Found")
        Else
            MessageBox.Show("Directory Found. Directory was last accessed on: " & diTemp.LastAccessTime)
        End If
    End Function

End Module
