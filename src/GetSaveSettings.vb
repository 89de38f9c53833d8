#Region "Option and Import Statements"

Option Explicit On
Option Strict On
Imports System.IO
#End Region

Module GetSaveSettings


#Region "Get Saved Settings"
    '***************************************************************************************************************
    '*   The settings data file is configured as follows. There are 49 lines (strings). The first is a header. For
    '*   each line/string when read into the program, after the '~' characters are stripped out, the characters for
    '*   the left hand variables. These are strings except as noted. After the variable the numeric(numbers) represent
    '*   the physical relative line number, not necessarily the string array number. Note that there is a blank in the
    '*   file between the 'Initial Configuration' title and the first variable. The first number is 1, second 2, etc.
    '*
    '*       Variable                                        Used to Verify this Variable     Control Name                                            Text
    '*   RadButton File 1               1 IC Company                              -     txtCompany                   10|A|11
    '*   RadButton File 1               2 IC Part Number                          -     txtPartNumber                11|11A|12
    '*   RadButton File 1               3 IC Package                              -     txtPackage                   d|DIP|40    [.Text here is typical]
    '*   RadButton File 1               4 Fam/Pin code                            -     txtFam_Pin                   16|0d00|78   PKG  Family Pins
    '*   RadButton File 1               5 SW Ver Required                         -     txtVer                       v07.77|V07.77|v07.78
    '*   RadButton File 1               6 Adapter Required                        -     txtAdapter                   A890|A827|A889
    '*   Not a control                  7 strModel None                           -     strModel                     XPRO
    '*   RadButton File 1               8 IOFormat                                -     txtIOFormat                  None |3 Out of 4
    '*   RadButton File 1               9 Device Word Size            txtWordsize(.Value)      txtWordsize (nud)             128|16|256
    '*   RadButton File 1              10 Device Block Size          txtBlockSize(.Value)      txtBlockSize(nud)               2|512|512
    '*   RadButton File 1              11 Start dev addr             txtStartDevAddr(.Value)   txtStartDevAddr(HEX)          0010|0000|0000
    '*   RadButton File 1              12 Start RAM addr             txtStartRAMAddr(.Value)   txtStartRAMAddr(HEX)          0010|0000|0000
    '*   Not a control                 13 NA                                         -                -                     Same name is read but not assigned to a variable
    '*       Variable                                        Used to Verify this Variable     Control Name                                            Text
    '*   RadButton File 1              14 Programmer Model                           -     txtProgrammer                            A89o|A829
    '*   RadButton File 1              15 Programmer SW version                      -     txtVersion                               1.0.1|1.0.0
    '*   RadButton File 1              16 Programmer Ram Size               44|268435456       txtRamSize(.Value)               256
    '*   Radio Buttons File 1          17 9600 Baud Checked                           -     rbtBaud9600                      True|False
    '*   Radio Buttons File 1          18 19200 Baud Checked                          -     rbtBaud19200                     False
    '*   Radio Buttons File 1          19 Last file name                              -     
    '*   Not a control                 20 LogicReq                                    -     LogicDevice                      False
    '*   Radio Buttons File 1          21 show info checkbox checked                  -     chkShowInfo                      True
    '*   Radio Buttons File 1          22 Array Select adapter number                 -     
    '*   Radio Buttons File 1          23 Array Select adapter number                 -     rbtBaud38400                     True
    '*   Numeric up/down               24 Array Select adapter number                 -     numSetSize
    '*   Not a control                 25 Serial Port time-out setting                -     strSavedTimeOutSetting           (045)
    '*                                                                                                                   (1Sc=10msec)
    '*   Checkbox                      26 Use ID Check                                -     chkIDChk
    '*   Checkbox                      27 Program Security Fuse                       -     chkSecFuse
    '*   Checkbox                      28 Open HxD after opr                          -     chkOpnHxD
    '*   Checkbox                      29 Open Notepad after opr                      -     chkOpnNP
    '*   I/O Format Radio Button       30 Rb2of8 checked                              -     rb2of8 (True/False)
    '*   I/O Format Radio Button       31 Rb3of4 checked                              -     rb3of4 (t/f)
    '*   I/O Format Radio Button       32 Rb3of8 checked                              -     rb3of8 (t/f)
    '*   I/O Format Radio Button       33 Rb3of9 checked                              -     rb3of9 (t/f)
    '*   I/O Format Radio Button       34 RbIntelHex checked                          -     rbIntelHex (t/f)
    '*   I/O Format Radio Button       35 RbMotSR2 checked                            -     rbMotSR2 (t/f)
    '*   I/O Format Radio Button       36 RbNone checked                              -     rbNone (t/f)
    '*   Handshake Radio Button        37 RbDefault checked                           -     rbDefault (t/f)
    '*   Handshake Radio Button        38 RbNone checked                              -     rbNone (t/f)
    '*   Handshake Radio Button        39 RbRtsCts checked                            -     rbRtsCts (t/f)
    '*   Handshake Radio Button        40 RbXonXoff checked                           -     rbXonXoff (t/f)
    '*   Handshake Radio Button        41 rbRtsCtsDtr checked                         -     rbRtsCtsDtr (t/f)
    '*   Handshake Radio Button        42 rbXonXoffRTS checked                        -     rbXonXoffRTS (t/f)
    '*   Not a control                 43 CRC32 lookup path\file                      -     strCRC32PathFile
    '*   Not a control                 44 CRC32 speedup marco                         -     gStrSpeedUp
    '*   Not a control                 45 IO Format Recrd Length                      -     frmIOFormat.mktxtRecLength
    '*   Checkbox                      46 Direct save button click                    -     chkDirectFileDialog
    '*   Not a control                 47 Selected comm port number                   -     (Needs>textbox frmMainMenu.SavedCommPortNum)
    '*   Not a control                 48 PAK Config File                             -     Via frmMainMenu.txtPAKConfig.Text
    '   Auto connect option
    '   Show extras boolean
    '   More button link
    '   Serial read timeout
    '   cHexTblWidth
    '   HiSpeed Comm Checkbox
    '   Baud change delay msec
    '*   Save Settings button in Other group                                                   Index for saved data for adapter routing



    Public Sub GetSettings()
        'On entry, the correct settings file is chosen
        'HandleSetChange sub in frmMainMenu will get the selected radio button
        'and run this sub to populate the controls on frmMainMenu with the saved settings.
        'If frmMainMenu is not now running, use the Module File.vb btnSettingFile_Click procedure
        '*****************************************************************************************************************************************
        Dim strPathFile As String = "Settings1.txt"             'Assign Default file
        Dim i, endsub As Integer
        endsub = 48                                             'Number of lines of text in this file, adjust as necesary
        Dim settings(endsub) As String
        ' The reader opens whichever path the existence checks left in strPathFile.
        Dim sr As StreamReader                                  ' Declare stream reader for gathering defaults saved settings information, it's in the 'Documents' Folder
        Dim FilePath As String

        ' Set 2 is used only when rbSet2 is checked. Otherwise Set 1 is used.
        If frmMainMenu.rbSet2.Checked Then strPathFile = "Settings2.txt"
        ' The name is joined straight onto strUserSettingsDir, so that value must end with a path
        ' separator. If no file is found there, the bare name is tried, which resolves against the
        ' current working directory.
        FilePath = strUserSettingsDir & strPathFile
        If My.Computer.FileSystem.FileExists(FilePath) Then
            strPathFile = FilePath
        Else
            ' If neither location has the file, nothing is read and no control is changed.
            If Not My.Computer.FileSystem.FileExists(strPathFile) Then
                Beep2()
                MsgBox("Settings File not found!", CriticalOKOnly, "Get 'Settings.txt' File")
                Exit Sub
            End If
        End If

        sr = New StreamReader(strPathFile)                      'Name full path/open?/close the file corresponding to Radio Buttons

        For i = 0 To endsub
            settings(i) = sr.ReadLine()
        Next i
        sr.Close()                                              'All lines are in the array; release the file before applying values
        If settings(endsub) Is Nothing Then Beep2() : MsgBox("Settings File is incomplete!", CriticalOKOnly, "Get 'Settings.txt' File") : Exit Sub
        strModel = Mid(settings(17), 1, InStr(settings(17), "~") - 1)  '17 Should be "PL2260" or "POMllink X-Pro"  >>>>NEEDED BY CHKID BEFORE SETTINGS ARE APPLIED IN GUI<<<<<
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        If strModel <> frmMainMenu.txtProgrammer.Text Then
            frmMainMenu.txtProgrammer.Text = strModel 'for calculations only.. Start Device Setup, has a "Programmer Model checkbox group" that will change txtProgrammer.Text
            ' ConfigForModel runs only when the saved model differs from the one showing.
            ' Reloading the same model keeps the current configuration.
            frmMainMenu.ConfigForModel()
        End If
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        frmMainMenu.txtCompany.Text = Mid(settings(1), 1, InStr(settings(1), "~") - 1)            ' 1 IC Company
        frmMainMenu.txtPartNumber.Text = Mid(settings(2), 1, InStr(settings(2), "~") - 1)        ' 2 IC Part Number
        frmMainMenu.txtPackage.Text = Mid(settings(3), 1, InStr(settings(3), "~") - 1)           ' 3 IC Package
        frmMainMenu.txtFam_Pin.Text = Mid(settings(4), 1, InStr(settings(4), "~") - 1)           ' 4 Fam/Pin
        frmMainMenu.txtVer.Text = Mid(settings(5), 1, InStr(settings(5), "~") - 1)               ' 5 SW Ver Required
        frmMainMenu.txtAdapter.Text = Mid(settings(6), 1, InStr(settings(6), "~") - 1)           ' 6 Adapter Required
        frmMainMenu.txtWordSize.Text = Mid(settings(8), 1, InStr(settings(8), "~") - 1)          ' 8 Device Word Size
        frmMainMenu.txtBlockSize.Text = Mid(settings(9), 1, InStr(settings(9), "~") - 1)         ' 9 Device Block Size
        frmMainMenu.txtStartDevAddr.Text = Mid(settings(10), 1, InStr(settings(10), "~") - 1)    ' 10 Start dev addr
        frmMainMenu.txtStartRAMAddr.Text = Mid(settings(11), 1, InStr(settings(11), "~") - 1)    ' 11 Start RAM addr
        frmMainMenu.txtProgrammer.Text = Mid(settings(12), 1, InStr(settings(12), "~") - 1)      '****menu  12 Programmer Model
        frmMainMenu.txtVersion.Text = Mid(settings(13), 1, InStr(settings(13), "~") - 1)         '****menu  13 Programmer SW version
        frmMainMenu.txtRAMSize.Text = Mid(settings(14), 1, InStr(settings(14), "~") - 1)         ' 14 Ram Size
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        frmMainMenu.rbtBaud9600.Checked = CBool(Mid(settings(15), 1, InStr(settings(15), "~") - 1)) '15 9600  Baud Checked
        frmMainMenu.rbtBaud19200.Checked = CBool(Mid(settings(16), 1, InStr(settings(16), "~") - 1)) '16 19200 Baud Checked
        frmMainMenu.rbtBaud38400.Checked = CBool(Mid(settings(21), 1, InStr(settings(21), "~") - 1)) '21 38400 Baud Checked
        '17 is former platform name
        '18 is programmer datafile path\file ******************************************************************************************************
        frmMainMenu.txtDataFile.Text = Mid(settings(18), 1, InStr(settings(18), "~") - 1)     '18 Last used file path and name
        ' An empty saved path falls back to the Documents folder so the field is never blank.
        If frmMainMenu.txtDataFile.Text = "" Then frmMainMenu.txtDataFile.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        LogicDevice = CBool(Mid(settings(19), 1, InStr(settings(19), "~") - 1)) '19 Is IC Logic Device

        frmMainMenu.chkShowInfo.Checked = CBool(Mid(settings(20), 1, InStr(settings(20), "~") - 1)) '20  show info checked

        frmDevSelect.txtModule.Text = Mid(settings(22), 1, InStr(settings(22), "~") - 1)    '22 model adapter number
        ' NumericUpDown.Value throws if the saved number is outside the control's Minimum to
        ' Maximum. A non-numeric line fails in CInt first.
        frmMainMenu.numSetSize.Value = CInt(Mid(settings(23), 1, InStr(settings(23), "~") - 1))    '23 Set Size

        '*****************************************************************************************************************************************

        '********************************************************************* HxD section begin *************************************************
        'Serial Port section
        strSavedTimeOutSetting = Mid(settings(24), 1, InStr(settings(24), "~") - 1)   '24 Serial Port time-out setting INTERNAL USE ONLY

        frmMainMenu.chkIDChk.Checked = CBool(Mid(settings(25), 1, InStr(settings(25), "~") - 1)) '25  Use device ID checked
        frmMainMenu.chkSecFuse.Checked = CBool(Mid(settings(26), 1, InStr(settings(26), "~") - 1)) '26  Program Security Fuse checked
        frmMainMenu.chkOpnHxD.Checked = CBool(Mid(settings(27), 1, InStr(settings(27), "~") - 1)) '27  Open HxD after opr checked
        frmMainMenu.chkOpnNP.Checked = CBool(Mid(settings(28), 1, InStr(settings(28), "~") - 1)) '28  Open NP after opr checked
        '********************************************************************* HxD section end *************************************************

        '********************************************************************* Save Settings Tab section begin *************************************************
        frmMainMenu.txtIOFormat.Text = Mid(settings(7), 1, InStr(settings(7), "~") - 1) ' 7 IOFormat
        '********************************************************************* Save Settings Tab section end ***************************************************
        '********************************************************************* Small *I/O Format* Tab section begin *************************************************
        frmHandshake.rbDefault.Checked = CBool(Mid(settings(29), 1, InStr(settings(29), "~") - 1)) '29 default checked
        frmHandshake.rbNone.Checked = CBool(Mid(settings(30), 1, InStr(settings(30), "~") - 1)) '30 None checked
        frmHandshake.rbRtsCts.Checked = CBool(Mid(settings(31), 1, InStr(settings(31), "~") - 1)) '31 rbRtsCts checked
        frmHandshake.rbXonXoff.Checked = CBool(Mid(settings(32), 1, InStr(settings(32), "~") - 1)) '32 rbXonXoff checked
        frmHandshake.rbRtsCtsDtr.Checked = CBool(Mid(settings(33), 1, InStr(settings(33), "~") - 1)) '33 rbRtsCtsDtr checked
        frmHandshake.rbXonXoffRTS.Checked = CBool(Mid(settings(34), 1, InStr(settings(34), "~") - 1)) '34 rbXonXoffRTS checked

        strCRC32PathFile = Mid(settings(35), 1, InStr(settings(35), "~") - 1) '35 CRC32 lookup path\file
        ' The same fallback as the data file path: an empty CRC32 location becomes the Documents
        ' folder.
        If strCRC32PathFile = "" Then strCRC32PathFile = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        frmIOFormat.mtxtRecLength.Text = Mid(settings(36), 1, InStr(settings(36), "~") - 1) '36 IO format Recrd Length
        '********************************************************************* Small *I/O Format* Tab section end ****************************************************

        '********************************************************************* frmMain section begin *************************************************
        frmMainMenu.chkDirectFileDialog.Checked = CBool(Mid(settings(37), 1, InStr(settings(37), "~") - 1)) '37 direct save button click on frmMain
        strSavedCommPort = Mid(settings(38), 1, InStr(settings(38), "~") - 1)     '38 Comm port 1

        ' The loop does not stop at the first match, so a duplicate name ends on the last match.
        ' With no match, the current selection is left as it is.
        For i = 0 To frmMainMenu.lbxCOMMPort.Items.Count - 1
            Debug.Print(CStr(frmMainMenu.lbxCOMMPort.Items(i)))
            If CStr(frmMainMenu.lbxCOMMPort.Items(i)) = strSavedCommPort Then
                frmMainMenu.lbxCOMMPort.SelectedIndex = i
            End If
        Next

        frmMainMenu.txtPAKConfig.Text = Mid(settings(39), 1, InStr(settings(39), "~") - 1)                '39 PAK Config path\file
        '********************************************************************* frmMain section end ****************************************************

        bAutoConnect = CBool(Mid(settings(40), 1, InStr(settings(40), "~") - 1)) '40 autoconnect
        grpExtrasState = CBool(Mid(settings(41), 1, InStr(settings(41), "~") - 1)) 'Extras state variable
        grpMoreState = CBool(Mid(settings(42), 1, InStr(settings(42), "~") - 1))   'More state variable
        frmMainMenu.grpExtras.Visible = grpExtrasState
        frmMainMenu.grpMore.Visible = grpMoreState
        ' The form takes the size the Show More / Show Extras toggles give each saved state.
        If grpExtrasState Then
            frmMainMenu.Size = New Size(frmMainMenu.ExtraWt, frmMainMenu.ExtraHt)
        ElseIf grpMoreState Then
            frmMainMenu.Size = New Size(frmMainMenu.MoreWt, frmMainMenu.MoreHt)
        Else
            frmMainMenu.Size = frmMainMenu.intFrmExtrasSize
        End If
        frmMainMenu.chkAutoPoll.Checked = CBool(Mid(settings(43), 1, InStr(settings(43), "~") - 1)) '43 chkAutopoll status
        '********************************************************************* frmSerMon section begin *************************************************

        frmSerMon.mtxtSerReadTimeout.Text = Mid(settings(44), 1, InStr(settings(44), "~") - 1)   '44 Serial read timeout
        '********************************************************************* frmSerMon section end ***************************************************
        '******************************************************************* frmProductionMode section begin *************************************************
        intHexTblWidth = CInt(Mid(settings(45), 1, InStr(settings(45), "~") - 1)) '45 cHexTblWidth

        '******************************************************************** frmProductionMode section end **************************************************

        '******************************************************************* frmMain section begin *************************************************
        frmMainMenu.chkHiSpeed.Checked = CBool(Mid(settings(46), 1, InStr(settings(46), "~") - 1)) '46 HiSpeed Com Setting
        frmMainMenu.txtBaudDelay.Text = Mid(settings(47), 1, InStr(settings(47), "~") - 1)  '47 Baud changeover delay
        frmMainMenu.chkMute.Checked = CBool(Mid(settings(48), 1, InStr(settings(48), "~") - 1)) '48 Mute Sound
        ' The stream was already closed once all 49 lines were read. Closing it again here has
        ' no effect.
        sr.Close() 'CLOSE STREAM

        ' Visibility is set again after every other field is loaded, and the button captions below
        ' are derived from it.
        frmMainMenu.grpExtras.Visible = grpExtrasState
        frmMainMenu.grpMore.Visible = grpMoreState
        ' The "Hide" caption is the default, and it is replaced only when the group is hidden.
        frmMainMenu.btnShowExtras.Text = "Hide Extras  ►"
        If Not frmMainMenu.grpExtras.Visible Then frmMainMenu.btnShowExtras.Text = "Show Extras  ►"
        frmMainMenu.btnShowMore.Text = "Hide More ▼"
        If Not frmMainMenu.grpMore.Visible Then frmMainMenu.btnShowMore.Text = "Show More ▼"
        ' When both groups are hidden, the Extras button gets a combined caption instead of its
        ' own "Show" text.
        If (frmMainMenu.btnShowMore.Text = "Show More ▼") AndAlso (frmMainMenu.btnShowExtras.Text = "Show Extras  ►") Then
            frmMainMenu.btnShowExtras.Text = "Show ALL ▼ ►"
        End If
        '******************************************************************* frmMain section end *************************************************
    End Sub
#End Region

#Region "Save Settings"

    '************************************************************************************************************      
    '*********************************************** SAVE SETTINGS **********************************************      
    '************************************************************************************************************      
    Public Sub SaveSettings()
        'Saved Settings shown in order 04/23/14
        Dim strPathFile As String = "Settings1.txt"             'Assign Default file
        Dim strSetNum As String = "Set 1."                      'Assign default name for message
        ' The same choice of set as GetSettings, so a save always goes back to the file the last
        ' load used, unless rbSet2 changed in between.
        If frmMainMenu.rbSet2.Checked Then
            strPathFile = "Settings2.txt"
            strSetNum = "Set 2."
        End If

        Dim FilePath As String
        FilePath = strUserSettingsDir & strPathFile
        If My.Computer.FileSystem.FileExists(FilePath) Then
            strPathFile = FilePath
        Else
            ' The same lookup as in GetSettings. Saving never creates a missing settings file; the
            ' file must already exist in one of the two places.
            If Not My.Computer.FileSystem.FileExists(strPathFile) Then
                Beep2()
                MsgBox("Settings File not found!", CriticalOKOnly, "Get 'Settings.txt' File")
                Exit Sub
            End If
        End If
        ' 48 is the upper bound, so the array has 49 entries, one per line. The index of each
        ' entry must match the index GetSettings reads it from. Adding a setting means adding it
        ' here and there at the same index, and raising endsub in both.
        Dim endsub As Integer = 48 'zero based number of items in notepad settings file
        Dim settings(endsub) As String
        settings(0) = "PROMLink2260 Initial Configuration~Title"
        settings(1) = frmMainMenu.txtCompany.Text & "~1 IC Company"
        settings(2) = frmMainMenu.txtPartNumber.Text & "~2 IC Part Number"
        settings(3) = frmMainMenu.txtPackage.Text & "~3 IC Package"
        'procudes the psedo-intellegence in:
        'PKG/Fam/Pins/SecBlksplit
        '^^^~    0~00  ~  00  /00/0/00
        '    PacKaGe ~    Fam ~ pinCt /seCurityBlock/split/traceCt
        '                ~    14  /  28/0/00             NPDG02  ~NPDG02       NPDG02
        ' /a840  ~ADAPTER  /A837    A825           ~A818      A811      A811
        ' /v2.01 ~SOFTWARE /V2.03    V2.05          ~V2.10     V3.00_20
        If InStr(strModel, "XPRO1", CompareMethod.Binary) <> 0 Then
            ' The test is case-sensitive (CompareMethod.Binary). For any model containing "XPRO1",
            ' only the first two characters of Fam/Pin are saved, e.g. "0d00" becomes "0d". The
            ' next load then gets the short code back, not the full text.
            settings(4) = Mid(frmMainMenu.txtFam_Pin.Text, 1, 2) & "~4 Fam/Pin code"
        Else
            settings(4) = frmMainMenu.txtFam_Pin.Text & "~4 Fam/Pin code" 'Array #04
        End If
        settings(5) = frmMainMenu.txtVer.Text & "~5 SW Ver Required"            'Array #05
        settings(6) = frmMainMenu.txtAdapter.Text & "~6 Adapter Required"       'Array #06
        settings(7) = frmMainMenu.txtIOFormat.Text & "~7 IOFormat"            'Array #07
        settings(8) = frmMainMenu.txtWordSize.Text & "~8 Device Word Size"       'Array #08
        settings(9) = frmMainMenu.txtBlockSize.Text & "~9 Device Block Size"     'Array #09
        settings(10) = frmMainMenu.txtStartDevAddr.Text & "~10 DeviceStart Address" 'Array #10 <<< verify signed negative hex 
        settings(11) = frmMainMenu.txtStartRAMAddr.Text & "~11 RAMStart Address"    'Array #11
        settings(12) = frmMainMenu.txtProgrammer.Text & "~12 Programmer Model"        'Array #12
        settings(13) = frmMainMenu.txtVersion.Text & "~13 Programmer Version"       'Array #13
        settings(14) = frmMainMenu.txtRAMSize.Text & "~14 Programmer RAM Size"     'Array #14
        ' A Boolean joined to a string is written as "True" or "False", which is the form CBool
        ' reads back in GetSettings.
        settings(15) = frmMainMenu.rbtBaud9600.Checked & "~15 9600 Baud Checked"   'Array #15
        settings(16) = frmMainMenu.rbtBaud19200.Checked & "~16 19200 Baud Checked" 'Array #16
        settings(17) = strModel & "~17 StrModel"                                   'Array #17 <<< Need for verification: not a control, just a settings array entry.
        settings(18) = frmMainMenu.txtDataFile.Text & "~18 Last used file path and name" 'Array #18
        settings(19) = LogicDevice & "~19 Is IC Logic Device"                           'Array #19
        settings(20) = frmMainMenu.chkShowInfo.Checked & "~20 Show Info Checked"         'Array #20

        settings(21) = frmMainMenu.rbtBaud38400.Checked & "~21 38400 Baud Checked"   'Array #21
        settings(22) = frmDevSelect.txtModule.Text & "~22 Adapter from Device Select Form" 'Module adapter number
        ' Value is a Decimal. A fractional value would be written with its decimals, and CInt on
        ' load rounds it.
        settings(23) = frmMainMenu.numSetSize.Value & "~23 Set Size" 'Array #23 NumSetsize (all devices same)
        settings(24) = strSavedTimeOutSetting & "~24 Serial Time-out" '<<<<Array #24 needs to be saved before setting changes!! INTERNAL USE ONLY

        settings(25) = frmMainMenu.chkIDChk.Checked & "~25 ChkID Checked" 'Array #25
        settings(26) = frmMainMenu.chkSecFuse.Checked & "~26 chkSecFuse Checked" 'Array #26
        settings(27) = frmMainMenu.chkOpnHxD.Checked & "~27 chkOpnHxD Checked" 'Array #27
        settings(28) = frmMainMenu.chkOpnNP.Checked & "~28 chkOpnNP Checked" 'Array #28
        settings(29) = frmHandshake.rbDefault.Checked & "~29 rbDefault Checked" 'Array #29
        settings(30) = frmHandshake.rbNone.Checked & "~30 rbNone Checked" 'Array #30
        settings(31) = frmHandshake.rbRtsCts.Checked & "~31 rbRtsCts Checked" 'Array #31
        settings(32) = frmHandshake.rbXonXoff.Checked & "~32 rbXonXoff Checked" 'Array #32
        settings(33) = frmHandshake.rbRtsCtsDtr.Checked & "~33 rbRtsCtsDtr Checked" 'Array #33
        settings(34) = frmHandshake.rbXonXoffRTS.Checked & "~34 rbXonXoffRTS Checked" 'Array #34 Note these should be saved as multiple I/O Formats can be used for different adapters
        settings(35) = strCRC32PathFile & "~35 CRC32 lookup file location" 'Array #35

        settings(36) = frmIOFormat.mtxtRecLength.Text & "~36 IO Format Recrd Length"   'Array #36 IO Format Record Length Control
        settings(37) = frmMainMenu.chkDirectFileDialog.Checked & "~37 Bypass Standard Save File Naming Dialog" 'Array #37


        ' CStr of a missing selection gives "", so no selected port writes the literal "No Comm".
        ' On load, that text selects a port only if a list item is named "No Comm".
        If CStr(frmMainMenu.lbxCOMMPort.SelectedItem) <> "" Then
            settings(38) = CStr(frmMainMenu.lbxCOMMPort.SelectedItem) & "~38Selected Comm Port"  'Array #38
        Else
            settings(38) = ("No Comm~38Selected Comm Port")
        End If

        settings(39) = frmMainMenu.txtPAKConfig.Text & "~39 PAK config" 'Array #39
        settings(40) = bAutoConnect & "~40 autoconnect" 'Array #40
        ' The current visibility is saved, not the grpExtrasState variable, so any show or hide
        ' since loading is kept.
        settings(41) = frmMainMenu.grpExtras.Visible & "~41 Extra Group visible" 'Array #41
        settings(42) = frmMainMenu.grpMore.Visible & "~42 More Group visible" 'Array #42
        settings(43) = frmMainMenu.chkAutoPoll.Checked & "~43 Auto Polling at Launch" 'Array #43
        ' An empty serial read timeout is saved as "045", so the next load never gets an empty
        ' value here.
        If frmSerMon.mtxtSerReadTimeout.Text = "" Then
            settings(44) = "045~44 Serial Read Timeout"
        Else
            settings(44) = frmSerMon.mtxtSerReadTimeout.Text & "~44 Serial Read Timeout"
        End If
        ' The number is saved as plain text and read back with CInt, so it must stay a whole
        ' number.
        settings(45) = intHexTblWidth & "~45 Hex Table Width"
        settings(46) = frmMainMenu.chkHiSpeed.Checked & "~46 HiSpeed Serial"
        settings(47) = frmMainMenu.txtBaudDelay.Text & "~47 HiSpeed msec Delay" 'Array #47
        settings(48) = frmMainMenu.chkMute.Checked & "~48 Mute Sound" 'Array #48

        ' The StreamWriter replaces the whole file. Every line is rewritten from the current
        ' controls, so nothing from the old file is kept.
        Dim sw As StreamWriter = New StreamWriter(strPathFile) 'Truncates file and starts at beginning (no append mode in code here, done in notepad)
        For Each line As String In settings
            sw.WriteLine(line)
        Next
        sw.Close() 'CLOSE
        ' The beep sounds on every save. The message shows only when chkShowInfo is checked.
        Beep2()
        If frmMainMenu.chkShowInfo.Checked Then MsgBox("Settings Saved to " & strSetNum, InfoOKOnly, "Save Settings")
    End Sub
#End Region


End Module
