Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports System.Threading


Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the selected device's family/pinout (or company and part codes) to the programmer,
    ''' then reads back block size, word size and programmed state into the display. On exit
    ''' strCmdStatus is "Fail" if any step failed, and "Pass" for the "1Pak" early exit.
    ''' </summary>
    Public Sub SendFamPinOut()
        strCmdStatus = "Pass"

        Dim intSlash As Integer
        Dim intSecondSlash As Integer
        Dim varTemp As String
        Dim strPackage As String
        Dim strBlockShown As String
        Dim strBlockFull As String

        'If NO Family selected then just exit this sub
        'strModel will be null before family and type has been selected.
        If strModel = "1Pak" Then Exit Sub

        'So for new IC specified, Family/pinout or socket adapter code needs to be set into progammer
        bFam_Pin_Current = False

        'New 9450-DP uses simple LEFT and RIGHT select so we need NO code here
        '  txtAdapter should always be blank
        If bUniFamily = True Then

            'But if ICE SA is in place then Company & PartNumber MUST be available
            If txtCompany.Text = "" Or txtPartNumber.Text = "" Then
                Beep2()
                MsgBox("Company or P/N not found! Will Abort.", CriticalOKOnly, "Missing Information")
                strCmdStatus = "Fail"
                Exit Sub

            End If

            txtAdapter.ForeColor = Color.Red
            txtAdapter.Text = "** PLEASE WAIT **"
            ' Repaints the wait text before the serial calls below block the UI thread.
            Application.DoEvents()

            WaitMsg("On")
            strCmd = txtCompany.Text & "33]"
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then
                WaitMsg("Off")
                Exit Sub
            End If

            WaitMsg("On")
            strCmd = txtPartNumber.Text & "34]"
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then
                WaitMsg("Off")
                Exit Sub
            End If

            WaitMsg("Off")
            txtAdapter.ForeColor = SystemColors.WindowText

        Else 'NOT bUniFamily in UniPak>=2
            'So for new IC specified, DO we now have device code         

            If txtFam_Pin.Text = "" Then
                Beep2()
                MsgBox("Family/Pinout code not not found!", CriticalOKOnly, "Missing Information")
                strCmdStatus = "Fail"
                Exit Sub
            End If


            '... for Stag3000 only if Basic family was changed from Logic to A.O.
            If strModel = "Stag3000" And Stag3000Changed2Logic = True Then
                'Must reset device from logic to A.O.
                Send_CommPort("S0 66049", "Short")
                If strCmdStatus = "Fail" Then Exit Sub
                ' Cleared only after the reset command succeeds, so a failed send retries the
                ' reset on the next call.
                Stag3000Changed2Logic = False
            End If


            'Processing notes for Minato1890A and simular family/pin code. specifies device size in bits
            '  and Range from which to display devices that fit that size.  The leftmost is some prefix 
            '  Code presented as /p or eEEEE or h69bbbb.   These may be followed by input word size
            '  as both |b1, |b2, |b3 and maybe Blocknum such as  0T. and 1281.  When the family/pinout/fg
            '  has been send to the programmer, then programmer will remain in Menu mode with either the
            '  first device name on the display or 0/0 showing along with 0/0 in lower left.
            'Minato1866 reports error if set littleend cmd is sent, Minato1890A does not care.
            If InStr(strModel, "XPRO1") = 0 _
               And Not strModel = "Minato1866" _
               And Not strModel = "Minato1890A" Then

                'Some models only accept an 8 hex digit device code, this x/cxxxx/cxxxx formatted string will
                '  be investigated further in the device select logic below and reformatted therein as needed.

                '... which usually start w/ Zero and End w/ Zero & are separated by Slash
                '  Ex: 3034/2120   which start w/ Zero and End w/ Zero & are separated by Slash
                varTemp = txtFam_Pin.Text.Replace("/", "")
                '2B may send 6 digit or as 2 digit family code and 4 digit pinout code follows.
                '  Will test here and if 8 digits, strip off both leading zeros.
                If Len(varTemp) = 8 _
                      And Mid(varTemp, 1, 1) = "0" _
                      And Mid(varTemp, 5, 1) = "0" Then
                    ' Example: "0123/0456" becomes "01230456", then "123" & "456" = "123456".
                    varTemp = Mid(varTemp, 2, 3) & Mid(varTemp, 6, 3)
                ElseIf strModel = "UniPak2B" And Len(varTemp) = 6 Then
                    If Mid(varTemp, 1, 1) = "0" _
                          And Mid(varTemp, 4, 1) = "0" Then
                        ' Example: "012045" becomes "12" & "45" = "1245".
                        varTemp = Mid(varTemp, 2, 2) & Mid(varTemp, 5, 2)
                    End If
                End If
            Else
                ' These models get the code as typed, slashes included.
                varTemp = txtFam_Pin.Text
            End If

            'Add warning only once when notice comes of pinout with Vcc Prog not OFF 
            If strModel = "Minato1890A" And bDoNotInformToSetPvolt = False Then
                UserResponse = myMsgBox.Show("Some devices may need to use front panel to set Device Prog Vcc!" & vbCrLf, "Set PROG Vcc!", myMsgBox.Buttons.OK, myMsgBox.Icon.Information, "Continue this notification until next time PL2260+ is launched.", bDoNotInformToSetPvolt)
                bDoNotInformToSetPvolt = Not bDoNotInformToSetPvolt
            End If

            'Add warning only once when * selected Family/pinout code device has NOT been removed * 
            If strModel = "Digelec804-5" And bDoNotInformToRemoveDevice = False Then
                UserResponse = myMsgBox.Show("CAUTION: Remove any inserted IC Device from socket before proceeding!" & vbCrLf, "Remove Inserted IC!", myMsgBox.Buttons.OK, myMsgBox.Icon.Information, "Stop repeating this notification until next time PL2260+ is launched.", bDoNotInformToRemoveDevice)
                bDoNotInformToRemoveDevice = Not bDoNotInformToRemoveDevice
            End If

            ' Default command is the code followed by "@". The models below replace it with their
            ' own format.
            strCmd = varTemp & "@"

            If strModel = "Minato1866" Or strModel = "Minato1890A" Then
                strCmd = "N" & varTemp

            ElseIf strModel = "Stag3000" Then
                strCmd = "S0 " & varTemp

            ElseIf InStr(strModel, "XPRO1") <> 0 Then
                ' Only the first two characters of the typed code are sent.
                strCmd = "/S" & Strings.Left(txtFam_Pin.Text, 2)

            End If

            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then
                If strModel = "Minato1866" Or strModel = "Minato1890A" _
                      Or InStr(strModel, "XPRO1") <> 0 Then
                    MsgBox("Error setting selected Device.  Perhaps different Socket Adapter required, or lost contact with programnmer.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error Setting Device")
                End If
                Exit Sub
            End If

            'If we lost 2 digits (??/) prefix when sent to and read back from device, then
            '  add prefix back to display read only (rdo) version (not editable version read)
            If Not InStr(strModel, "XPRO1") = 0 Then
                ' Rebuilds the display from the two-character prefix plus the reply without its
                ' last character. Example: "A3" with reply "1234X" becomes "A3 1234". The reply
                ' must be at least one character long.
                If Len(txtFam_Pin.Text) < 3 Then txtFam_Pin.Text = Strings.Left(txtFam_Pin.Text, 2) & " " & Mid(strRead, 1, Len(strRead) - 1)
            End If

            If strModel = "Minato1866" Or strModel = "Minato1890A" _
                    Or InStr(strModel, "XPRO1") <> 0 Then
                bFam_Pin_Current = True

                'Set wordsize here to avoid failure in Device() at lack of devices selected
                'Was formatted as 4+1/4+1 on three formats
                intSlash = InStr(txtWordSize.Text, "/")
                If Not intSlash = 0 Then
                    ' Word size text is "<word> / <state>" as built at the end of this sub. Length
                    ' intSlash-2 also drops the space before the slash. Example: "16 / High" has
                    ' its slash at 4, giving "16". Returning here skips the MD/A and R queries, so
                    ' the displayed block and word size are kept.
                    intWordSize = Mid(txtWordSize.Text, 1, intSlash - 2)
                    Beep2()
                    Exit Sub
                Else
                    'Set to 0 (unknown word size) so that valid block size can be obtained from Family/Pin Device.
                    '  NO LOGIC Only Code - HEx Only,  eEEEE is Dec Only, does NOT include LOGIC Family Code
                    intWordSize = 0
                End If
            End If

            ' Only reached when the word size is still unknown (0), which for Minato1890A is set
            ' just above.
            If strModel = "Minato1890A" And intWordSize = 0 Then
                'Family/Pin only codes h69Bbwww with wwww as hex, eEEEEE as dec, and ppOO as dec include logic code
                'Once Family/Pin has been sent to programmer (programmer is reset at the same time), we are
                '  positioned to determine word size with cmd = MD<cr> which reports the first device in pinout
                '  as Dec wwww,  If wwww = first block & blocknum returned - partnumber then programmer has NOT
                '  yet been set to display the first device.  If this is the 1st time after the reset, then issue
                '  A<cr> to set to the first device, or execute to obtain current wordsize and first blocknum 
                '  will be last hex digits returned with MD<cr>, which is needed for A<cr> unless we auto-execute
                '  this cmd when we see first letter is h=Hex, e=Int, or p=Int, indicating nothing is yet loaded.
                'h = hex, no family code included.
                'e = two digit int, no family code (for Minato108PBNK add family code minus the three as subst for e).
                'p/o = two digit Pd code followed by two digit Oc code
                bFam_Pin_Current = True
                strCmd = "MD"
                Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then
                    If strModel = "Minato1866" Or strModel = "Minato1890A" Then
                        MsgBox("Error setting selected Device.  Perhaps different Socket Adapter required.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error Setting Device")
                    End If
                    Exit Sub
                End If
                Dim strValue As String = ""
                Dim Offset, Aoffset As Integer
                ' The MD reply must hold at least two spaces. The value between the first and last
                ' space is read as hex, and block size is that value + 1. Example: "MD 7FF 12"
                ' gives 7FF = 2047, then 2048, shown as "800".
                Offset = InStr(strRead, " ")
                Aoffset = InStrRev(strRead, " ")
                strValue = Mid$(strRead, Offset + 1, Aoffset - Offset - 1)
                Offset = CInt("&H" & strValue) + 1
                txtBlockSize.Text = Hex(Offset)

                'Now that the Family/Pin has been sent and the word size found (and the wordsize is not equal to 0)
                '  now we can send A<cr> again and now word size has been sent to device and programmer is now positioned
                '  to the first device in the device range selected
                strCmd = "A"
                Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then
                    If strModel = "Minato1866" Or strModel = "Minato1890A" Then
                        MsgBox("Error setting selected Device.  Perhaps different Socket Adapter required.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error Setting Device")
                    End If
                    Exit Sub
                End If

                Offset = InStr(strRead, " ")
                ' Takes the two characters after the first space and removes every "0". Example:
                ' "A 08..." gives "08 /", then "8 /", and Val gives 8.
                txtWordSize.Text = Mid$(strRead, Offset + 1, 2) & " /"
                txtWordSize.Text = txtWordSize.Text.Replace("0", "")
                intWordSize = CInt(Val(txtWordSize.Text.Replace("0", "")))
                ' This path takes block and word size from MD and A, so the R query below is never
                ' sent.
                Exit Sub
            End If

            If strModel = "Stag3000" Then
                'Company and Part Number setup
                strCmd = "D" & Mid(txtCompany.Text, 1, 3) & " " & Mid(txtPartNumber.Text, 1, 11)
                ' Company is cut to 3 characters and part number to 11. Shorter text is sent
                ' whole.
                Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then Exit Sub
            End If
        End If


        ' Stag3000 logic devices do not report word or block size, so no R query is sent. The
        ' ElseIf branch fills the display instead.
        If Not (strModel = "Stag3000" And LogicDevice = True) Then

            If Not strModel = "Stag3000" Then
                strCmd = "R"
            Else
                strCmd = "R9"
            End If

            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then Exit Sub

            bFam_Pin_Current = True

            'Now that Fam/Pin has been set, parameters about the device/socket adapter can be obtained
            ' This includes word/block size, and number of pins.
            'Locate the 3 elements from 2 or 3 slashes.
            intSlash = InStr(strRead, "/")
            ' The reply is expected as "<devnum hex>/<word>/<state>", for example "7FF/8/1".
            If intSlash = 0 Then
                Beep2()
                MsgBox("Device parameters not received from programmer." & vbCrLf & "Will Abort!" & vbCrLf & strRead & "First slash at: " & intSlash, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Device Parameters NOt Received")
                strCmdStatus = "Fail"
                Exit Sub
            End If

            Dim strDevNum As String
            ' InStr is 1-based, so intSlash-1 is the count of characters before the slash.
            ' "7FF/8/1" gives "7FF".
            strDevNum = strRead.Substring(0, intSlash - 1)

            'Now update display
            'Display the JEDEC and Block Size for the Device as well as word size.
            If LogicDevice = True Then
                Label4.Text = "JEDEC"
                Label17.Text = "Word Width /" & vbCrLf & "Prgm'd State"
                If bUniFamily = True Then Label17.Text = "# of Pins /" & vbCrLf & "Prgm'd State"
                Label14.Text = "# of Fuses"
                If strModel = "212" Then
                    ' Model 212 shows the hex device number in decimal with no +1. Model 60 reads
                    ' it as decimal and adds 1.
                    txtBlockSize.Text = Convert.ToInt32(strDevNum, 16)
                    Label17.Text = "# of Pins /" & vbCrLf & "Prgm'd State"
                ElseIf strModel = "Model 60" Then 'One off due the filler caused by return of Blank device
                    Label17.Text = "Word Width /" & vbCrLf & "Prgm'd State"
                    txtBlockSize.Text = Convert.ToInt32(strDevNum) + 1
                ElseIf bUniFamily = True Then

                    'NOTE, for UniFamily, the first string received back upon receive is the 
                    '  Device number for that device
                    '  All strings separated by Slashes are simularly hex
                    txtBlockSize.Text = Convert.ToInt32(strDevNum, 16)
                ElseIf strModel = "LogicPak" Or LogicDevice = True Then
                    txtBlockSize.Text = Convert.ToInt32(strDevNum, 16) + 1
                End If
            Else
                Label4.Text = "Absolute Binary"
                Label17.Text = "Word Size /" & vbCrLf & "Prgm'd State"
                Label14.Text = "Block Size-Hex"
                If txtBlockSize.Text Is Nothing Or txtBlockSize.Text = "" _
                      Or bUniFamilyGridViewDeviceSelection = True _
                      Or bUniFamilyManualDeviceSelection = True Then
                    ' Example: "7FF" gives 2047 + 1 = 2048, shown as "800".
                    txtBlockSize.Text = Hex(Convert.ToInt32(strDevNum, 16) + 1)
                Else
                    strBlockShown = txtBlockSize.Text
                    strBlockFull = Hex(Convert.ToInt32(strDevNum, 16) + 1)
                    ' A block size the user changed is kept only after asking, and never asked
                    ' when btn reads "Execute".
                    If Not strBlockShown = strBlockFull _
                          AndAlso Not btn.Text = "Execute" Then
                        ' From here on strDevNum holds the MsgBox answer, not the device number.
                        strDevNum = MsgBox("Yes = Keep displayed block size! " & strBlockShown & vbCrLf & vbCrLf _
                                              & "No = Full Device block size is restored after current operation! " _
                                              & strBlockFull, QuestionYN, "Block Size?")
                        If strDevNum = CStr(vbNo) Then txtBlockSize.Text = strBlockFull
                    End If
                End If
            End If

            'The last slash in the string separates the word width from the programmed state
            intSecondSlash = InStrRev(strRead, "/")
            ' The reply needs two slashes. The 1-based first-slash position equals the 0-based
            ' start just after it. Example: "7FF/8/1" gives Substring(4, 6-4-1) = "8".
            txtWordSize.Text = strRead.Substring(intSlash, intSecondSlash - intSlash - 1)

            intWordSize = CInt(txtWordSize.Text)
            ' Example: word 8 with "7FF" gives 8 * 2048 = 16384.
            If strModel = "LogicPak" Then txtBlockSize.Text = intWordSize * (Convert.ToInt32(strDevNum, 16) + 1)

            strPackage = "High"
            ' Only "1" after the last slash means Low. Anything else, including an empty state,
            ' means High.
            If Mid(strRead, intSecondSlash + 1, 1) = "1" Then strPackage = "Low"

            'Package OR level selection.
            If strModel = "Stag3000" Then
                'Unit displays opposite polarity at socket adapter as compared to command
                If strPackage = "High" Then
                    strPackage = "Low"
                Else
                    strPackage = "High"
                End If
            End If

            ' This "<word> / <state>" text is what gets parsed back when word size is read from
            ' the slash.
            txtWordSize.Text = txtWordSize.Text & " / " & strPackage

        ElseIf strModel = "Stag3000" And LogicDevice = True Then
            'Word and block size are not reported
            bFam_Pin_Current = True 'set true for family Logic
            Label4.Text = "JEDEC"
            Label17.Text = "# of Pins /" & vbCrLf & "Prgm'd State"
            Label14.Text = "# of Fuses"
            txtWordSize.Text = "Not reported"
            txtBlockSize.Text = ""
        End If

        If bUniFamily = True Then
            Get_Device_Type()
        End If

        If Not InStr(strModel, "UniPak") = 0 Then

            'Special handling for Uni2B-PLUS
            If Not strUPak2_ICOpt_Notified = (txtCompany.Text & txtPartNumber.Text) Then
                'This will change the cursor from or flash of micro-square cursor.
                ' This is needed when the user changed the family, which automatically
                '   generated the code for the Program mode options.  Which may take
                '   place long after the cursor was placed in the serial monitor. 
                SerialPort1.Write("C3]" & vbCr)
                ' The port is written directly rather than through Send_CommPort, so the serial
                ' monitor is updated by hand. Entries are prepended so the newest shows on top.
                frmSerMon.rtbSend.Text = "C3]cr" & vbCrLf & frmSerMon.rtbSend.Text

                'The readline will block, if reply is NOT received
                strRead = SerialPort1.ReadLine

                'This will send <cr> out of Serial port back to make it
                '  *not* continue to expect *more* info, as though we pressed 
                '  <ENTER> on the command center
                SerialPort1.Write(vbCr)
                frmSerMon.rtbSend.Text = "cr" & vbCrLf & frmSerMon.rtbSend.Text

                'Then get next line after this tail or suggestion of GO to REMOTE
                strRead = SerialPort1.ReadLine
                strRead1 = Format_for_TextDisplay(strRead)
                frmSerMon.rtbReceive.Text = strRead1 & vbCrLf & frmSerMon.rtbReceive.Text

                'A blank reply then confirms that everything was done we call for.
                '  If a "?" was in the first line, then we can ignore the subsequent error line.
                If Not InStr(strRead, "?") = 0 Then Exit Sub
                ' A "NO OPTIONS" reply also leaves the device unrecorded, so the query repeats on
                ' later calls.
                If InStr(UCase(strRead), "NO OPTIONS") = 0 Then
                    Beep2()
                    strUPak2_ICOpt_Notified = txtCompany.Text & txtPartNumber.Text
                    Dim AddOnText As String
                    AddOnText = "The selected IC device has special programming options." & vbCrLf _
                        & "If desired, use programmer kybd to review and edit." & vbCrLf _
                        & "'SELECT' > 'C3' > 'START' > †'START', then 'REVIEW'." & vbCrLf _
                        & vbCrLf _
                        & "(†Note: Family/Pinout already set.)" & vbCrLf _
                        & "Remember to reset programmer back to Remote Mode"

                    MsgBox(AddOnText, InfoOKOnly, "Special Programming Options")
                    ' ESC is sent only after the user closes the notice.
                    SerialPort1.Write(Chr(27))
                End If
            Else
                ' Placeholder log entries mark that the query was skipped for an already notified
                ' device.
                frmSerMon.rtbSend.Text = "Prior C3]" & vbCrLf & frmSerMon.rtbSend.Text
                frmSerMon.rtbReceive.Text = "-" & vbCrLf & frmSerMon.rtbReceive.Text
            End If
        End If

    End Sub

    'This is a new sub to be used by the Transfer Menu as well as the Batch menus

    Private Sub InitializeForFiletransfer(ByVal IOformat As String)
        'This routine is called only when IOformat is different than the prior IOformat.
        'IOFormat example is a hex file format (eg. intel-ihex hex).
        'The user may select the multiple item hex format, then when multiple hex items get
        'filled in, the string in txSetIOFormat() is at the multiple device number, which
        'requires that the common hex file format be used at 15, so that the linkage processes.
        Dim strValue As String
        Dim intValue As Integer
        ' Non-numeric formats such as "X" or "Z" leave intValue at 0.
        If Val(IOformat) > 0 Then intValue = IOformat

        If bUniFamily = True And IOformat = "16" Then  '16 = Intel hex as MPU memory family
            ' Example: "16" sends "016A".
            strCmd = "0" & IOformat & "A"
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then Exit Sub

        ElseIf Not InStr(strModel, "XPRO1") = 0 Then
            If IOformat = "16" Then
                strCmd = "Y"
            ElseIf IOformat = "88" Then 'Data General bootstrap reloader format 
                strCmd = "I"
            ElseIf IOformat = "95" Then 'Data General bootstrap reloader format 'parity pitched 
                strCmd = "M"
            End If

            ' XPRO1 format commands are sent with the "Long" wait.
            Send_CommPort(strCmd, "Long")
            If strCmdStatus = "Fail" Then Exit Sub

        ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then
            ' Sends "S" plus the format's second character. Example: "16" sends "S6".
            strCmd = "S" & Mid(IOformat, 2, 1)
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then Exit Sub

        ElseIf Not strModel = "Stag3000" Then


            'The intel hex format IntelHex and the optional multiple hexes must use the
            '  same firmware on the programmer, which when absent, is 80 hex symbol records
            'This is because the firmware linkage is check on intel hex to see if multiple
            '  hex address boundaries are to be used
            If Not IOformat = "91" And Not IOformat = "92" Then

                ' Models 288 and Digelec804-5 get no record-length command, only the format.
                If Not strModel = "288" And Not strModel = "Digelec804-5" Then
                    strValue = "80"
                    ' The record length field is read as decimal and sent as hex. Example: 32
                    ' becomes "20".
                    If Not frmIOFormat.mtxtRecLength.Text = "" Then strValue = Hex(Val(frmIOFormat.mtxtRecLength.Text))
                    ' And binds tighter than Or, so formats 50-58 are divided by 8 whether or not
                    ' bUniPak is set. Math.Round rounds halves to even. Example: 80 hex = 128, /8
                    ' = 16, sent as "10M". 14 hex = 20, /8 = 2.5, which rounds to 2.
                    If (bUniPak = True And (CInt(IOformat) >= 30 And intValue <= 37) _
                          Or ((intValue) >= 50 And intValue <= 58)) Then _
                          strValue = Hex(Math.Round(Convert.ToInt32(strValue, 16) / 8))
                    ' Record length is sent before the format command "0<fmt>A".
                    strCmd = strValue & "M"
                    Send_CommPort(strCmd, "Short")
                    If strCmdStatus = "Fail" Then Exit Sub
                End If

                strCmd = "0" & IOformat & "A"
                Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then Exit Sub
            End If

            ' Formats 91 and 92 skip the M and A commands above and are set up here.
            If IOformat = "91" Or IOformat = "92" Then
                ' p. 14, a delay of 200ms is required between MC and change memory mode
                wait(100)  'wait a bit more

                'The A5 firmware can NOT address blocks > 2K, been fixed so that >2K blocks of 81H CR not allowed
                If strModel = "212" Then Exit Sub
                If strModel = "Model 60" Then
                    strCmd = "091A"
                    Send_CommPort(strCmd, "Short")
                    If strCmdStatus = "Fail" Then Exit Sub
                    ' The embedded vbCr ends the C2] entry, then "0" selects format 91 and "1"
                    ' selects 92.
                    strCmd = "C2]" & vbCr & "0"  'addr to command center
                    If IOformat = "92" Then strCmd = "C2]" & vbCr & "1"  'addr to command center
                ElseIf strModel = "LogicPak" Or bUniFamily = True Then
                    'LogicPak Does NOT have MACRO 2 memory and special programming options MENU entries.
                    '  Will move on to setting fuse map and Vihh pulse-width here.
                    Exit Sub
                Else
                    ' No other model has a setup command for these formats.
                    Exit Sub
                End If
                Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then Exit Sub
            End If

        Else   'strModel is stag3000
            'For the 3000/VersiFA the record format is set using
            '  the hex file format, for no number in the hex file format select
            '  the record size is set to 80 hex.
            'The command is S1, so that the AO image table with the defalt format
            '  is sent to the programmer and and the hex file format is changed to
            '  either S2, S3 or S4 and the two LOGIC formats are either S7 or SA,
            '  not S1 with a 7 or A hex file format.
            strCmd = "S1 " & IOformat
            ' Stag3000 maps "X" to "S1 7" and "Z" to "S1 A". Other formats are sent as "S1 <fmt>".
            If (IOformat) = "X" Then strCmd = "S1 7"
            If (IOformat) = "Z" Then strCmd = "S1 A"
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
        End If
    End Sub

End Class
