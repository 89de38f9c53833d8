' Reconfigures the main menu whenever a programmer model is chosen in strModel, and toggles the
' extras panel and the window size. ConfigForModel works in three stages. First it resets the
' controls to socket-programmer defaults and clears the bUniFamily, bUniPak and LogicDevice flags.
' Next a Select Case on strModel changes the labels and sets those flags again. Last, the steps
' that read the flags pick files, tooltips, baud choices and field states, and then clear the IC
' selection and call ConfigFrm_For_DeviceType. Because the later steps read the flags, the default
' stage must always run before the Select Case.
Imports System.IO
Imports System.IO.Ports

Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets every model-dependent control, so it can be called again on each model change. The
    ''' baud rate selected on entry is carried across the reset and put back if the new model allows
    ''' it.
    ''' </summary>
    Public Sub ConfigForModel()

        'This routine makes adjustments to Main menu for the selected model

        Dim TempBaud As String = "9600"
        ' Holds tooltip text for btnDevID and txtDevID; it is assigned only in the relabelling
        ' steps after the Select Case.
        Dim NewText As String

        ' Captures the baud rate chosen before the reset at the rbtBaud lines further down. 9600
        ' is assumed when neither faster button is checked.
        If rbtBaud19200.Checked Then TempBaud = "19200"
        If rbtBaud38400.Checked Then TempBaud = "38400"

        bConnectionEstablished = False 'Force New Connect
        ' Disables the connection-dependent buttons until a new Connect succeeds.
        EnableDisableButtons("False")
        LogicDevice = False                          'Set for Sockets unless LogicPak
        btnViewRAM.Text = "View/Edit" & vbCrLf & "RAM"     'Set Default text to show RAM otherwise
        btnUSiteSystCfg.Visible = False             'Setup for new model U9.5 specific options
        btnUsiteReboot.Visible = False
        btnSelectDev.Enabled = True
        btnSplitShuffle.Visible = True
        btnSelfTest.Visible = False
        If bConnectionEstablished = True Then btnIllegalBitTest.Enabled = True
        ToolTip1.SetToolTip(txtAdapter, "Programmer Adapter required for user selected IC Device." & vbCrLf & _
            "If no adapter is required, '(none)' will be displayed.")
        ' For the UniSite family, bUniFamily is cleared again a few lines down and only set for
        ' good inside the Select Case. Of this block, only the tooltip change lasts until then.
        If strModel = "UniSite" Or strModel = "2900" Or strModel = "3900" Or strModel = "AutoSite" Then
            bUniFamily = True
            ToolTip1.SetToolTip(txtAdapter, "Device type as reported by Programmer.")
        End If

        chkIDChk.Enabled = False
        chkHiSpeed.Visible = False
        chkHiSpeed.Checked = False
        txtBaudDelay.Visible = False
        lblHiSpdDly.Visible = False
        lblHiSpdDly.Visible = False
        lblPgmVer.Text = "Min Pgmr Ver"
        txtStartDevAddr.Text = "0"
        txtStartRAMAddr.Text = "0"
        txtIO_Offset.Text = "FFFFFFFF"
        lblAdapter.Text = "(reserved)"                          'Setup (in SW level) for PAKs BUG:357, BUG:362
        lblICPkg.Text = "IC Package"
        ' Clearing both flags here means only the Select Case decides them. Every check after it,
        ' such as footnote file, manufacturer fields, ID check and baud, depends on these values.
        bUniFamily = False : bUniPak = False
        lblPAKVer.Text = "PAK Config"
        Label18.Visible = True : txtFillHex.Visible = True
        lblFamPin.Text = "*Family/Pinout"
        lblPAKVer.Visible = True : txtPAKConfig.Visible = True
        Label5.Text = "SW Config"
        ' Single-line height for the version box; the Series 22 case enlarges it to five lines.
        txtVersion.Multiline = False : txtVersion.Height = 26               'Default to 1 Lines of text with autoscroll
        ToolTip1.SetToolTip(txtVersion, "Software version of Programmer")

        btnUniFamICs.Visible = False
        lblSmChk.Text = "RAM SumCk:"
        btnChkSum2.Text = "RAM SmCk"
        txtRAMCS2.Text = "SumCk"
        lblSerialConfig.Text = "Serial:N, 8, 1"
        ToolTip1.SetToolTip(lblSerialConfig, "No parity, 8 Data bits, 1 Stop Bit")
        rb512.Enabled = True : rb1024.Enabled = True : rb2048.Enabled = True
        rbtBaud38400.Visible = True
        btnTerminal.Visible = False : btnTerminal.Enabled = False
        chkIDChk.Text = "Dev ID check"
        ToolTip1.SetToolTip(chkIDChk, "Enable Device ID check")
        txtAdapter.ForeColor = SystemColors.WindowText

        ' Stays True for socket models that use the lblCmd1–6 command labels.
        Dim OK_Button As Boolean = True

        ' Matches by substring as well as by exact name. For example, "LogDev-XPRO1_GD32" contains
        ' "XPRO1", so it hides the command labels.
        If InStr(strModel, "Minato") <> 0 Or InStr(strModel, "XPRO1") <> 0 Or _
            strModel = "Stag3000" Or InStr(strModel, "Digelec") <> 0 Then OK_Button = False
        lblCmd1.Visible = OK_Button : lblCmd2.Visible = OK_Button : lblCmd3.Visible = OK_Button : lblCmd4.Visible = OK_Button
        lblCmd5.Visible = OK_Button : lblCmd6.Visible = OK_Button
        ' lblCmd7 and lblCmd8 appear only in the UniSite family case, which also hides lblCmd1.
        lblCmd7.Visible = False : lblCmd8.Visible = False

        ' Starts from the common format file, then overrides it for each model. For example,
        ' "Minato1890A" ends with M1866Formats.csv.
        strIOFormatFile = "IOFormats2.csv"                             'Set correct IOFormat 'csv' file from model.
        If strModel = "Stag3000" Then strIOFormatFile = "StagIOFormats.csv"
        If strModel = "Minato1866" Then strIOFormatFile = "M1866Formats.csv"
        If strModel = "Minato1890A" Then strIOFormatFile = "M1866Formats.csv"
        If strModel = "Digelec804-5" Then strIOFormatFile = "M1866Formats.csv"
        If InStr(strModel, "XPRO1") <> 0 Then strIOFormatFile = "M1866Formats.csv"

        ' Error-string file chosen like the format file. Models not named here, including XPRO1,
        ' keep PLERROR.STR.
        strErrorFile = "PLERROR.STR"                                   'Set Error codes - Note: these are not accessable by user
        If strModel = "Stag3000" Then strErrorFile = "StagErr.STR"
        If strModel = "Minato1866" Or strModel = "Minato1890A" Or strModel = "Digelec804-5" Then strErrorFile = "OthersErr.STR"
        txtError.Enabled = True
        txtError.Text = ""
        ' In a single-line If, every statement after Then is conditional, so both the disable and
        ' the "n/a" text apply only to XPRO1.
        If InStr(strModel, "XPRO1") <> 0 Then txtError.Enabled = False : txtError.Text = "n/a"

        ' Models with no Case, and unknown names, keep the defaults set above. Only LogicPak sets
        ' LogicDevice, only UniPak/UniPak2/UniPak2B set bUniPak, and only the UniSite group sets
        ' bUniFamily.
        Select Case strModel

            Case "LogicPak"
                ' The RAM button becomes a fuse-map viewer; later code resets this label only when
                ' LogicDevice is False.
                LogicDevice = True : btnViewRAM.Text = "View Fuse" & vbCrLf & "MAP"
                lblPgmVer.Text = "Min Adapt Ver"
                lblAdapter.Text = "Req'd Adapter"
                btnIllegalBitTest.Enabled = False
                txtRAMSize.Text = "n/a"
                txtStartDevAddr.Text = "n/a"
                txtStartRAMAddr.Text = "n/a"
                txtIO_Offset.Text = "n/a"
                Label18.Visible = False : txtFillHex.Visible = False
                lblICPkg.Text = "Type / Pkg"

            Case "UniPak2", "GangPak", "UniPak", "MOSPak"
                lblPgmVer.Text = "Min PAK Ver"
                lblAdapter.Text = "Req'd Module"
                If strModel = "MOSPak" Then btnIllegalBitTest.Enabled = False
                ' Both statements after Then are conditional, so GangPak and MOSPak keep "Req'd
                ' Module" and leave bUniPak False.
                If strModel = "UniPak" Or strModel = "UniPak2" Then lblAdapter.Text = "Req'd Adapter" : bUniPak = True
                Label18.Visible = True : txtFillHex.Visible = True                     'Restore for PAK decoding

            Case "UniPak2B"
                lblPgmVer.Text = "Min PAK Ver"
                lblAdapter.Text = "Req'd Cartridge"
                bUniPak = True
                Label18.Visible = True : txtFillHex.Visible = True                     'Restore for PAK decoding

            Case "201", "280"
                lblPgmVer.Text = "Min Pgmr Ver"
                lblAdapter.Text = "Req'd Module"

            Case "212", "288"
                lblPgmVer.Text = "Min Pgmr Ver"
                lblAdapter.Text = "Req'd Module"

            Case "1Pak"
                btnSelectDev.Enabled = False
                lblPgmVer.Text = "n/a"
                lblAdapter.Text = "n/a"

            Case "Series 22", "Model 60"
                Label18.Visible = True : txtFillHex.Visible = True                     'Restore for Fill RAM NOVRAM spec
                lblPgmVer.Text = "Min Pgmr Ver"
                lblAdapter.Text = "Req'd Adapter"
                lblPAKVer.Text = "NOVRAM Cfg"
                If strModel = "Model 60" Then lblICPkg.Text = "Type / Pkg"
                ' Series 22 reuses the version box as a five-line list of enabled options and
                ' hides the PAK config field.
                If strModel = "Series 22" Then                     'labels for 22B ...
                    lblPAKVer.Visible = False : txtPAKConfig.Visible = False           'Go away for Series 22
                    Label5.Text = "'S' Prog Opts"
                    txtVersion.Multiline = True : txtVersion.Height = 65               'Set for 5 Lines of text with scrollbar
                    ToolTip1.SetToolTip(txtVersion, "Enabled Programmer Options")
                    lblAdapter.Text = "Option; Adapter"
                End If

            ' Unlike Series 22, this model hides the fill-value field.
            Case "Series 22A+FORD"
                Label18.Visible = False : txtFillHex.Visible = False
                lblPgmVer.Text = "Min Pgmr Ver"
                lblAdapter.Text = "Req'd Adapter"
                If strModel = "Series 22" Then                    'labels for 22B and FORD ...
                    lblPAKVer.Visible = False : txtPAKConfig.Visible = False           'Go away for Series 22b/DSP/others
                    Label5.Text = "'S' Prog Opts"
                    txtVersion.Multiline = True : txtVersion.Height = 65               'Set for 5 Lines of text with scrollbar
                    ToolTip1.SetToolTip(txtVersion, "Enabled Programmer Options")
                    lblAdapter.Text = "Option; Adapter"
                End If

            ' UniSite family gets its system-config, reboot, self-test and high-speed controls.
            ' 38400 baud is hidden here and stays disabled below.
            Case "UniSite", "2900", "3900", "AutoSite"             'checklist these U9.5 specific command settings
                btnSelfTest.Visible = True
                btnUSiteSystCfg.Visible = True
                btnUsiteReboot.Visible = True
                lblFamPin.Text = "Number of Pins"
                lblAdapter.Text = "Device Type"
                lblPgmVer.Text = "Min Pgmr Ver"
                bUniFamily = True
                chkHiSpeed.Visible = True
                txtBaudDelay.Visible = True
                lblHiSpdDly.Visible = True
                lblCmd1.Visible = False
                lblCmd7.Visible = True : lblCmd8.Visible = True
                lblPAKVer.Text = "Base"
                btnUniFamICs.Visible = True
                ToolTip1.SetToolTip(txtAdapter, "Device type as reported by Programmer.")
                ' The second checksum button is reused to show device notes; the same applies to
                ' the Series 1000 models.
                btnChkSum2.Text = "Show Notes" : txtRAMCS2.Text = ""
                btnTerminal.Visible = True : btnTerminal.Enabled = False
                rbtBaud38400.Visible = False

            Case "Series 1000", "PSX500/1000"
                lblAdapter.Text = "Req'd Rail"
                lblPgmVer.Text = "Min Pgmr Ver"
                btnChkSum2.Text = "Show Notes" : txtRAMCS2.Text = ""

            Case "Stag3000"                        'Set up for Stag
                lblICPkg.Text = "Type"
                btnIllegalBitTest.Enabled = False
                txtIO_Offset.Text = "0"
                ' This label is overwritten with "CRC-16" after the Select Case.
                btnDevID.Text = "CRC"
                btnErrorCodes.Enabled = False
                lblAdapter.Text = "Req'd Adapter"

            Case "Minato1866"
                lblICPkg.Text = "Type"
                lblFamPin.Text = "*Device Code"
                lblAdapter.Text = "Method"
                ' These "n/a" texts survive because the later clearing step skips both Minato
                ' models.
                txtVersion.Text = "n/a"
                txtVer.Text = "n/a"
                txtPAKConfig.Text = "n/a"
                lblSmChk.Text = "RAM CkSm,XOR:"
                btnIllegalBitTest.Enabled = False
                btnErrorCodes.Enabled = False

            Case "Minato1890A"
                lblICPkg.Text = "Type"
                lblFamPin.Text = "*Device Code"
                lblAdapter.Text = "Skt Adapt(s)"
                txtVersion.Text = "n/a"
                txtVer.Text = "n/a"
                txtPAKConfig.Text = "n/a"
                lblSmChk.Text = "RAM CkSm,XOR:"
                btnIllegalBitTest.Enabled = False
                btnErrorCodes.Enabled = False

            Case "Digelec804-5"
                lblICPkg.Text = "Pins"
                lblFamPin.Text = "*Device Code"
                lblAdapter.Text = "Skt Adapt(s)"
                lblPgmVer.Text = "Ver (SW/HW)"
                lblPAKVer.Text = "Reported Mdl"
                ' This model's fill button clears RAM, and the separate clear button is disabled.
                btnFillRAM.Text = "Clear" & vbCrLf & "RAM"
                btnClrRAM.Enabled = False
                ' Serial settings for this model differ from the N,8,1 default.
                lblSerialConfig.Text = "Serial:" & vbCrLf & "O, 7, 1"
                ToolTip1.SetToolTip(lblSerialConfig, "Odd parity, 7 Data bits, 1 Stop Bit")

            Case "LogDev-XPRO1_UM1", "LogDev-XPRO1_GD32"
                lblICPkg.Text = "Size"                    'Disable unsupported buttons, analog to above section
                lblFamPin.Text = "*Device Code"
                lblAdapter.Text = "Algorithm"
                lblPgmVer.Text = "Module"
                btnIllegalBitTest.Enabled = False
                btnSplitShuffle.Enabled = False
                ' Disables the 512/1024/2048 options for these models.
                rb512.Enabled = False : rb1024.Enabled = False : rb2048.Enabled = False

        End Select

        'Note: In general, what you see below here, unless noted, is dependent on the variables "bUniFamily", "bUniPak" and "LogicDevice"
        '      set above.

        If strModel = "PSX500/1000" Then strFootnoteFile = "PSX500-FN.str"                      'Set Footnote file
        ' strFootnoteFile is set only for the models named here. Because the bUniFamily line comes
        ' last, it wins for the UniSite group. Other models keep whatever value was already there.
        If strModel = "Model 60" Then strFootnoteFile = "60-FN.str"
        If strModel = "Series 22" Then strFootnoteFile = "22-FN.str"
        If bUniFamily Then strFootnoteFile = "UniSite9.5devfnote.str"

        ' Light-yellow fields are the ones the user may edit. Socket and PAK models edit
        ' Family/Pinout, while the UniSite family edits company and part number.
        txtCompany.ReadOnly = True : txtCompany.BackColor = Color.White                         'Set Manufacturer dialog Defaults for SOCKET or PAK
        txtPartNumber.ReadOnly = True : txtPartNumber.BackColor = Color.White
        txtFam_Pin.ReadOnly = False : txtFam_Pin.BackColor = Color.FromArgb(255, 255, 192)
        If bUniFamily Then                                                                      'Set for U9.5 manufacturer dialog
            txtCompany.ReadOnly = False : txtCompany.BackColor = Color.FromArgb(255, 255, 192)
            txtPartNumber.ReadOnly = False : txtPartNumber.BackColor = Color.FromArgb(255, 255, 192)
            txtFam_Pin.ReadOnly = True : txtFam_Pin.BackColor = Color.White
        End If

        ' Both statements are conditional: leaving a logic model restores the RAM label and
        ' disables the secure-fuse box.
        If Not LogicDevice Then btnViewRAM.Text = "View/Edit" & vbCrLf & "RAM" : chkSecFuse.Enabled = False    'after Logic Dev. model changed  reset and disable Secure fuse
        If strModel = "212" And LogicDevice Then btnClrRAM.Enabled = False : btnFillRAM.Enabled = False        'Add mod so models lacking Clr & Fill achieve same affect
        ' Models without an electronic-ID command reuse btnDevID for CRC, erase or sumcheck, each
        ' with its own tooltip.
        If strModel = "Stag3000" Then btnDevID.Text = "CRC-16" : NewText = "Requests CRC-16 of Programmer RAM." : ToolTip1.SetToolTip(btnDevID, NewText) : ToolTip1.SetToolTip(txtDevID, "")   'change button name label
        If strModel = "Minato1866" Or strModel = "Minato1890A" Then btnDevID.Text = "ERASE" : NewText = "Erase EEPROM" : ToolTip1.SetToolTip(btnDevID, NewText) : ToolTip1.SetToolTip(txtDevID, NewText)
        If InStr(strModel, "XPRO1") <> 0 Then btnDevID.Text = "ERASE" : NewText = "Erase EEPROM" : ToolTip1.SetToolTip(btnDevID, NewText) : ToolTip1.SetToolTip(txtDevID, NewText) : ToolTip1.SetToolTip(txtAdapter, "Algorithm file required.")
        If strModel = "Digelec804-5" Then btnDevID.Text = "IC SmChk" : NewText = "Get Sumcheck of IC in ZIF socket" : ToolTip1.SetToolTip(btnDevID, NewText) : ToolTip1.SetToolTip(txtDevID, NewText)
        ' The exact complement of the four relabelled models plus any XPRO1 name, so every other
        ' model gets the electronic-ID wording.
        If strModel <> "Minato1890A" And strModel <> "Minato1866" And strModel <> "Stag3000" And strModel <> "Digelec804-5" And InStr(strModel, "XPRO1") = 0 Then
            btnDevID.Text = "&Dev Elect ID"               'Change 'Dev ID' to 'Dev Elect ID' and explain in detail for user
            NewText = "Requests Electronic ID of inserted IC." & vbCrLf & "Note: Not all ICs have an Electronic ID."
            ToolTip1.SetToolTip(btnDevID, NewText)
            NewText = "Enter or Double-Click:" & vbCrLf & "If field is empty..." & vbCrLf & "a. Displays IDs for like PNs in field above" & vbCrLf & "Else" & vbCrLf & "b. Displays all PNs with this ID."
            ToolTip1.SetToolTip(txtDevID, NewText)
        End If

        ' Checking 9600 here undoes the previous model's choice. The value in TempBaud is put back
        ' after this block only where allowed.
        rbtBaud9600.Text = "9600Baud" : rbtBaud9600.Checked = True
        rbtBaud19200.Text = "19.2kBaud"
        ' 38400 is disabled by default; the branches below enable it only for Series 1000,
        ' PSX500/1000, Stag3000 and XPRO1.
        rbtBaud38400.Text = "38.4kBaud" : rbtBaud38400.Enabled = False                  'Disable 38.4 for Most models
        If strModel = "Series 1000" Or strModel = "PSX500/1000" Then
            rbtBaud38400.Enabled = True : txtIO_Offset.Text = "FFFFFFFF"        'rbtbaud38400 is selectable for S1000 & PSX500/1000 only
        ElseIf bUniFamily = True Then : txtIO_Offset.Text = "FFFFFFFF"              'Disable method setting for U9.5, default.
        ElseIf strModel = "Stag3000" Then : rbtBaud38400.Enabled = True : txtIO_Offset.Text = "0"
        ElseIf InStr(strModel, "XPRO1") <> 0 Then : rbtBaud38400.Enabled = True : rbtBaud38400.Text = "115.2kBaud" : rbtBaud19200.Text = " 57.6kBaud" : rbtBaud9600.Text = " 9600Baud" : rbtBaud38400.Checked = True   'rbtbaud38400 is now selectable for XPRO1XX
        ElseIf strModel = "Minato1890A" Then : rbtBaud19200.Checked = True             'ReSet because of DE15 cable problem
        Else : txtIO_Offset.Text = "FFFFFFFF"                          'Reset to EEPROM (default)
        End If

        ' Pumps pending window messages so the baud resets are processed before the earlier choice
        ' is restored.
        Application.DoEvents()

        ' Restores the entry baud only if its button is enabled for the new model. For example,
        ' 38400 chosen before switching to UniSite falls back to the 9600 checked above.
        If rbtBaud38400.Enabled Then If TempBaud = "38400" Then rbtBaud38400.Checked = True
        If rbtBaud19200.Enabled Then If TempBaud = "19200" Then rbtBaud19200.Checked = True
        Application.DoEvents()
        Label30.Text = "(as enabled)"

        ' The UniSite family is listed here, but the bUniFamily block just below disables the box
        ' again for it.
        If strModel = "Series 22" Or strModel = "UniPak2" Or strModel = "UniPak2B" Or _
            strModel = "PSX500/1000" Or strModel = "Series 1000" Or bUniFamily Then
            chkIDChk.Enabled = True
        ElseIf InStr(strModel, "XPRO1") <> 0 Then : chkIDChk.Enabled = True : chkIDChk.Text = "Blank Test" : ToolTip1.SetToolTip(chkIDChk, "Check for Pre-Blank Test") : btnIllegalBitTest.Enabled = False : btnDevID.Enabled = False      'Disallow these functions
        Else
            chkIDChk.Enabled = False : chkIDChk.Checked = False
        End If

        If bUniFamily = True Then
            ' The UniSite family sets these options through System Config, so the box and the
            ' secure fuse stay disabled.
            chkIDChk.Enabled = False : chkSecFuse.Enabled = False
            Label30.Text = "Use 'System" & vbCrLf & "Config'" : Label30.TextAlign = ContentAlignment.MiddleCenter
        End If


        ' Set size is editable only for the ganged and Series 1000 models and defaults to 1.
        If strModel = "280" Or strModel = "288" Or strModel = "GangPak" Or _
           strModel = "Series 1000" Or strModel = "PSX500/1000" Then
            numSetSize.Enabled = True : lblSetSize.Enabled = True : numSetSize.Text = "1"     'Enable SetSize selection for GangPak, 280 or S1K and default to 1.
        Else
            numSetSize.Enabled = False : lblSetSize.Enabled = False
        End If

        txtProgrammer.Text = strModel
        ' LogicPak keeps the "n/a" set in its case; every other model shows blank until Connect
        ' fills it.
        If strModel <> "LogicPak" Then txtRAMSize.Text = ""                                 'Reset so default is blank after Connect
        If strModel = "Minato1866" Then txtRAMSize.Text = "32k (1866A = 64k)"
        ' Skipping the two Minato models keeps their "n/a" texts from the Select Case.
        If strModel <> "Minato1866" And strModel <> "Minato1890A" Then
            txtVersion.Text = "" : txtVer.Text = "" : txtPAKConfig.Text = ""           'Set these to '' as default
        End If
        ' XPRO1 shows "Unknown" because these values are not blanked-and-filled like the others.
        If InStr(strModel, "XPRO1") <> 0 Then txtRAMSize.Text = "Unknown" : txtVersion.Text = "Unknown" : txtPAKConfig.Text = "N/A"   'BUG_501

        ' Calls the clear-IC click handler directly, with Nothing for sender and event args.
        btnClrIC_Click(Nothing, Nothing)                                                    'Clear IC selected values and prep for new model and IC selection
        ' Disposes the device-select and IO-format forms, so they do not keep settings for the
        ' previous model.
        frmDevSelect.Dispose() : frmIOFormat.Dispose()
        ' Called after the flags and labels above are final.
        ConfigFrm_For_DeviceType()                                                          'Setup forms for new model Dev type

        ' Sets the default IO format for socket models; logic devices keep their own format text.
        If LogicDevice = False Then
            If strModel = "Stag3000" Then
                txtIOFormat.Text = "Z, Abs Binary via Stag Binary (A)*See Note!"
            ElseIf strModel = "Minato1890A" Then
                txtIOFormat.Text = "0C, Absolute Binary"
            Else : txtIOFormat.Text = "16, Absolute Binary * !"
            End If
            btnViewRAM.Text = "View/Edit" & vbCrLf & "RAM"                                  'Set normal label if NOT Logic device
        End If

        ' Clears the remaining device fields, so none of the previous IC's values stay shown.
        txtFam_Pin.Text = "" : txtWordSize.Text = "" : txtBlockSize.Text = ""

    End Sub

    ''' <summary>
    ''' Switches the window among three sizes. Main shows neither panel, More shows only grpMore,
    ''' and Extra shows both. Showing extras always shows grpMore as well, so grpExtras is never
    ''' left visible without it.
    ''' </summary>
    Private Sub btnShowExtras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowExtras.Click

        'Handles the portion of the form with S/W, H/W, IOFormat, Pinout, function keys and other info.

        If grpExtras.Visible = False Then
            ' Uses the Extra size because both panels are visible after this branch.
            grpExtras.Visible = True : Me.Size = New Size(ExtraWt, ExtraHt)
            If grpMore.Visible = False Then grpMore.Visible = True
            btnShowExtras.Text = "Hide Extras  ►"
            btnShowMore.Text = "Hide More ▼"
        Else : If grpMore.Visible = False Then
                ' Neither panel remains, so the button offers to show all.
                btnShowExtras.Text = "Show ALL ▼ ►"
                grpExtras.Visible = False
                Me.Size = New Size(MainWt, MainHt)
            Else : btnShowExtras.Text = "Show Extras  ►"
                grpExtras.Visible = False
                ' grpMore stays visible, so the window shrinks only to the More size.
                Me.Size = New Size(MoreWt, MoreHt)
            End If
        End If

    End Sub

End Class
