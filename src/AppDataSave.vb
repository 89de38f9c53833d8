' Sets up a per-user folder under the local application data directory and seeds it with nine
' default data files copied from the program's startup directory, leaving any file already there
' untouched. Save_AppData first resolves and creates the folder, then loops over the file names
' copying only the missing ones, then reports success only when the folder was new. A failure
' while resolving or creating the folder shows a message and leaves the method. A failure while
' copying any file shows a message and ends the whole program.
Imports System.Windows
Imports System.Windows.Forms

Module AppDataSave

    'Global variables
    Public strLocalAppDataFolder As String = ""
    Public strWinName As String = ""

    '-------------------------------------------------------------------------------
    ' Name: Save_AppData
    ' Abstract: Save AppData for USB Digital and Analog I/O Cards
    '
    Sub Save_AppData()

        ' Folder name that is combined with the LocalApplicationData path to form the per-user
        ' data folder.
        Dim AppFolder As String = "PL2260+"

        Dim FileCtr_iint As Integer = 0
        Dim CorrespondingFileExists_B As Boolean
        Dim FolderCreated_B As Boolean = False

        Dim appFilePath As String = ""
        Dim localAppDataFolder As String = ""
        Dim AppDataFilePath As String = ""
        Dim BackupFilePath As String = ""
        Dim strMsgBox As String

        ' Declaring (8) gives nine slots, indices 0 to 8, matching the loop bound below, so adding
        ' a file means changing both.
        Dim strSaveFilesFromAppFolder(8) As String

        strSaveFilesFromAppFolder(0) = "LPT_Ports.txt"
        strSaveFilesFromAppFolder(1) = "IOExtensions.csv"
        strSaveFilesFromAppFolder(2) = "Digelec804-5IOExtns.csv"
        strSaveFilesFromAppFolder(3) = "M1866IOExtns.csv"
        strSaveFilesFromAppFolder(4) = "M1890AIOExtns.csv"
        strSaveFilesFromAppFolder(5) = "Settings1.txt"
        strSaveFilesFromAppFolder(6) = "Settings2.txt"
        strSaveFilesFromAppFolder(7) = "LogDev-XPRO1IOExtns.csv"
        strSaveFilesFromAppFolder(8) = "Stag3000IOExtns.csv"

        'Determine and create localAppDataPath
        Try
            localAppDataFolder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

            ' The result goes into strAppDataPath rather than a local variable, so the path stays
            ' visible outside this method after it returns.
            strAppDataPath = System.IO.Path.Combine(localAppDataFolder, AppFolder)

            'Determine if AppDataPath folder \PL2260+ exists 
            If Not (System.IO.Directory.Exists(strAppDataPath) = True) Then

                ' CreateDirectory also creates any missing parent directories in the path.
                System.IO.Directory.CreateDirectory(strAppDataPath)
                FolderCreated_B = True

            Else
                ' An existing folder still goes through the copy loop so missing defaults are
                ' added, but the success message shows only on the run that creates the folder.
                FolderCreated_B = False
            End If
        Catch ex As Exception

            ' Exit Sub follows, so no files are copied when the folder cannot be resolved or
            ' created.
            MsgBox("Unable to determine or create localAppDataPath: " & strAppDataPath & vbCrLf &
                   ex.Message & vbCrLf & vbCrLf & "Please inform R. Walker of this error", CriticalOKOnly, "App Folder Error")
            Exit Sub
        End Try

        'Copy "Save Files" over from local directory, if not already existing in AppData\PL2260+ folder.
        Try
            For FileCtr_iint = 0 To 8

                ' For example, index 5 gives the folder path followed by the separator and
                ' Settings1.txt.
                AppDataFilePath = strAppDataPath & IO.Path.DirectorySeparatorChar & strSaveFilesFromAppFolder(FileCtr_iint)

                CorrespondingFileExists_B = My.Computer.FileSystem.FileExists(AppDataFilePath)

                ' An existing file is left as it is, so a saved copy is never replaced by the
                ' default from the startup folder.
                If CorrespondingFileExists_B = True Then
                Else
                    BackupFilePath = Application.StartupPath & IO.Path.DirectorySeparatorChar & strSaveFilesFromAppFolder(FileCtr_iint)
                    ' The default file must exist beside the executable; if it is absent or the
                    ' copy fails, the exception goes to the handler below.
                    My.Computer.FileSystem.CopyFile(BackupFilePath, AppDataFilePath)
                End If
            Next

        Catch ex As Exception
            ' FileCtr_iint still holds the failing index, so the message names that file; End then
            ' terminates the entire application, and files copied earlier remain.
            MsgBox("Error was encountered with " & strSaveFilesFromAppFolder(FileCtr_iint) & vbCrLf &
                   ex.Message & vbCrLf & vbCrLf & "Please inform R. Walker of this error", CriticalOKOnly, "Error Saving File")
            End
        End Try

        ' True only on the run that created the folder.
        If FolderCreated_B = True Then
            strMsgBox = "PL2260+ AppData folder successfully created:" & vbCrLf & _
                                    strAppDataPath
            MsgBox(strMsgBox, InfoOKOnly, "PL2260+ AppData Folder")
        End If

    End Sub

End Module
