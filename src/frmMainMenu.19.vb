Imports System.IO
Imports System.IO.Ports
Imports System.Security.Permissions


Partial Public Class frmMainMenu
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Loads a data file, or the Execute data, and converts it to the format the selected
	''' programmer model accepts. It sends it by serial or LPT, reads the end-of-load reply, then
	''' fetches the programmer checksum. Each failure shows a message, turns the wait message off
	''' and leaves early.
	''' </summary>
	Public Sub btnLoadFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadFile.Click
		Dim blocksizeAddr As Integer
		Dim strDeviceOK As String, pointFile() As Byte
		Dim blnFileOK As Boolean
		Dim ts1 As System.TimeSpan
		Dim count, filesize As Integer
		Dim slash As Integer = InStr(txtDataFile.Text, IO.Path.DirectorySeparatorChar)

		btn = CType(sender, System.Windows.Forms.Button)
		Dim temp As Integer
		Dim hexsizeAddr As String
		Dim ioFormat, TXDataMes, strStat As String
		Dim file_cs_s As String = "" '4/23/08
		Dim response As String = ""
		Dim strMonitor As String = ""
		Dim blockCount As Integer
		Dim elapsed As Double
		Dim strElapsed As String
		Dim result As MsgBoxResult
		'----------------------------------
		txtCRC16.Text = ""
		txtCRC32.Text = ""
		txtFlukeSig.Text = ""
		txtFileCS.Text = ""
		txtXOR.Text = ""
		Application.DoEvents()
		wait(200)
		If Not bchkNoXfer Then
			strCmdStatus = "Pass"
			Dim strFCdeviceOK2 As String = ""
			If txtIOFormat.Text = "" Then
				Beep2()
				MsgBox("Data IO Format not entered. Will abort!", CriticalOKOnly, "Load File")
				Exit Sub
			End If
			If Not bLPTport Then
				Try
					If Not SerialPort1.IsOpen Then
						SerialPort1.Open()
					End If
					' The "X" clear is sent only to models other than these, and its reply line is
					' read and discarded.
					If (strModel <> "Digelec804-5") And (strModel <> "Minato1890A") And (strModel <> "Minato1866") And (InStr(strModel, "XPRO1") = 0) Then
						SerialPort1.Write("X" & vbCr)
						SerialPort1.ReadLine()
					End If
				Catch xe As Exception  'Return error message
					Dim message As String
					message = "No response from programmer attempting to clear any existing error condition." & _
					  "Will abort. Check programmer connection." & Microsoft.VisualBasic.vbCrLf & xe.Message  '9/21/11
					MsgBox(message, CriticalOKOnly, "Read Timeout Error")
					Exit Sub
				End Try
			End If
			strDeviceOK = ""
			' The Fam/Pin code must already have been sent before any load.
			If Not bFam_Pin_Current Then
				strDeviceOK = "Fam/Pin Code for this IC P/N not sent to Programmer yet. Will Abort."
				strDeviceOK &= Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & "Then click on 'Send Fam/Pin' button to set IC defaults."
				strDeviceOK &= Microsoft.VisualBasic.vbCrLf & "Edit Start Addresses, Block Size, IO Offset if needed."
				Beep2()
				MsgBox(strDeviceOK, CriticalOKOnly, "Load File")
				Exit Sub
			End If
			strDeviceOK = ""
			If Not LogicDevice Then
				If (strModel = "280") Or (strModel = "288") Or (strModel = "Series 1000") Or (strModel = "PSX500/1000") Then strDeviceOK = "Set Size, " '6/12/08
				strDeviceOK &= "Device P/N, Start Addresses, Block Size, Offset Correct?"
			Else
				strDeviceOK = "Fam/Pin Code Correct?" & vbCrLf & vbCrLf & "If not, click 'No', to correct."
			End If
			If chkShowInfo.Checked Then
				Beep2()
				result = MsgBox(strDeviceOK, QuestionYN, "Load File")
				If result <> MsgBoxResult.Yes Then Exit Sub
			End If
			' Memory devices check their parameters here. A Fail stops the load; otherwise the
			' status is reset to Pass for the steps below.
			If Not LogicDevice Then
				MemoryParameters()
				If strCmdStatus = "Fail" Then Exit Sub
			End If
			strCmdStatus = "Pass" '*** 4/23/08
		End If

		' The Execute button takes its data from OutputData and jumps to SkipLoadPoint. So it
		' skips the file read, the file checksums, the JEDEC pass and both no-transfer exits.
		Try  'Check that data exists to transfer
			If btn.Text = "Execute" Then
				pointFile = OutputData
				' Execute data is treated as type 16, except Stag3000 uses Z and Minato1890A uses
				' 0C. These values pick the conversion after SkipLoadPoint.
				TXDataMes = "16"
				If strModel = "Stag3000" Then TXDataMes = "Z"
				If strModel = "Minato1890A" Then TXDataMes = "0C"
				GoTo SkipLoadPoint
			End If
		Catch ex As Exception
		End Try
		'---------------------------------------------------------------------------------------
		strFileName = txtDataFile.Text	'Not full path until openfile event
		' The file is reused only when "same file" is checked and the name has a three-character
		' extension. For example, "DATA.HEX" has its dot fourth from the end. Otherwise the user
		' is prompted.
		If (Not chkSameFile.Checked) Or (Mid(Strings.Right(txtDataFile.Text, 4), 1, 1) <> ".") Then
			If LogicDevice Then
				If Mid(txtIOFormat.Text, 1, 1) = "1" Then
					OpenFile("X") '2nd character of literal is not used unless starting Char = 9
				Else
					OpenFile("X") 'X is to assure prompt for file name.
				End If
			Else
				OpenFile("X") 'X is to assure prompt for file name. 6/5/08 
			End If
			If strFileStatus = "Cancel" Then Exit Sub
		Else
			strFileName = txtDataFile.Text
		End If
		Try
			pointFile = My.Computer.FileSystem.ReadAllBytes(strFileName)
			filesize = pointFile.Length
			If filesize = 0 Then
				MsgBox("Error. File is Null (byte count = 0)!" & vbCrLf & "Will abort.", CriticalOKOnly, "File Error")
				Exit Sub
			End If
		Catch ioe As IOException
			Beep2()
			MsgBox("Error. Perhaps file open in another application." & vbCrLf & ioe.Message, CriticalOKOnly, "File Error")
			Exit Sub
		End Try
		txtRAMCS.Text = ""
		txtRAMCS2.Text = "" '3/17/09 var reused for another purpose?
		blnFileOK = True
		' A Ford file whose first 0x2000 bytes are all zero has that 8 KiB header stripped. The
		' file must be at least 0x2000 bytes long for this check.
		If bFORD_Device Then
			For count = 0 To &H1FFF
				If pointFile(count) <> 0 Then
					blnFileOK = False
					Exit For
				End If
			Next count
			If blnFileOK Then '4/3/09
				For count = 0 To filesize - &H2000 - 1
					pointFile(count) = pointFile(count + &H2000)
				Next count
				' The array shrinks by 0x2000 after the shift, e.g. 0x12000 bytes become 0x10000.
				' A file of exactly 0x2000 zero bytes leaves an empty array.
				ReDim Preserve pointFile(filesize - &H2000 - 1) '6/21/09
				filesize = pointFile.Length
			End If
		End If
		txtFileBytes.Text = filesize.ToString("0")
		txtXOR.Text = ""
		txtFileCS.Text = ""
		txtCRC32.Text = "" '5/6/09
		txtCRC16.Text = ""
		'12/8/11
		txtFlukeSig.Text = ""
		'---------------------------------------------------------------------------------
		'User Info message:
		Beep2()
		If strModel <> "Stag3000" Then
			TXDataMes = Strings.Left(txtIOFormat.Text, 2)
		Else
			TXDataMes = Strings.Left(txtIOFormat.Text, 1)
		End If
		'Adjust for 4bit wide devices.
		If txtWordSize.Text <> "" Then
			' For 4-bit wide devices with type 16 data, each byte keeps only its low nibble, e.g.
			' &HA7 becomes &H07.
			If (CInt(Mid(txtWordSize.Text, 1, 1)) = 4) AndAlso _
			(TXDataMes = "16") Then
				For count = 0 To (filesize - 1)
					pointFile(count) = CByte(pointFile(count) Mod 16)
				Next count
			End If
		End If
		GetInputFileCkSum(pointFile, TXDataMes) 'Brings up actual checksum info form
		Application.DoEvents()  'To fully update chksum form prg bar.
		' The flag is cleared before leaving so it does not cancel the next load.
		If bNonzeroInputFileCancel Then
			bNonzeroInputFileCancel = False
			Exit Sub
		End If
		If strCmdStatus = "Fail" Then
			Beep2()
			result = MsgBox("Input File does not seem to be consistent with selected IO Format!" & vbCrLf & _
			"Unpredictable results may occur." & vbCrLf & vbCrLf & "Do you wish to proceed with the FILE INPUT?", QuestionYN, "IOPormat Uncertainty")
			If result = MsgBoxResult.No Then
				If bConnectionEstablished Then WaitMsg("Off")
				strCmdStatus = "btnLoadFile"
				Exit Sub
			End If
		End If
		' And binds tighter than Or, so this reads as format 91, or 92, or 0 on a Stag3000, or 0D
		' on any model except the Minato1890A. Only those get the JEDEC sumcheck pass, which may
		' replace the data.
		If (TXDataMes = "91") Or (TXDataMes = "92") Or (TXDataMes = "0") And _
		(strModel = "Stag3000") Or (TXDataMes = "0D") And (strModel <> "Minato1890A") Then
			pointFile = GetJEDECFileSumcheck(pointFile)
			If strCmdStatus = "Fail" Then Exit Sub
		End If
		' Either no-transfer setting stops here, after the file checksums are shown and before any
		' load command is sent.
		If chkNoXfer.Checked Then Exit Sub
		If bchkNoXfer Then Exit Sub
		WaitMsg("On")

SkipLoadPoint: 'Used on the Execute btn routine. '9/23/09
		' Start time of the transfer. c is stamped once the data has been sent, so the reported
		' seconds cover the setup commands and the data. For Stag3000 format D, c is taken before
		' the RESET prompt, so the wait for the key is excluded.
		d = Now
		If strModel <> "Stag3000" Then
			'---------------------------------------------------------------------------------
			If (TXDataMes <> "16") And (TXDataMes <> "0C") Then 'If not ASCII type 16 file,
				InitializeForFiletransfer(TXDataMes)
			Else
				If (strModel = "201") Or (strModel = "280") Or (strModel = "Model 60") Then 'UNI
					pointFile = Convert16_TO_87(pointFile) 'On standard intelhex(type 16) file
					InitializeForFiletransfer("87") 'Just assure all other devices are in full hex mode.
				Else
					If bUniFamily Then
						strCmd = "02=" 'Does not set 2 sec timeout on Programmer
						Send_CommPort(strCmd, "Short")
						If strCmdStatus = "Fail" Then
							Beep2()
							MsgBox("Setting programmer 2sec IO timeout failed!", CriticalOKOnly, "UniFamily file tansfer fail.")
							WaitMsg("Off")
							Exit Sub
						End If
						InitializeForFiletransfer("16")
					Else
						If strModel = "Minato1866" Then
							pointFile = Convert16_TO_10(pointFile) 'On standard intelhex(type 16) file
							InitializeForFiletransfer("07") 'Just assure all other devices are in full hex mode.
						Else
							If strModel = "Minato1890A" Then
								InitializeForFiletransfer("0C")
							Else
								If strModel = "Digelec804-5" Then
									pointFile = Convert16_TO_87(pointFile) 'Format 31 is S-records: a 7-bit line carries no binary.
									InitializeForFiletransfer("31")
								Else
									If InStr(strModel, "XPRO1") <> 0 Then	'10/12/11
										InitializeForFiletransfer("16")
									Else
										pointFile = Convert16_TO_10(pointFile) 'On standard intelhex(type 16) file
										InitializeForFiletransfer("10") 'Just assure all other devices are in full hex mode.
									End If
								End If
							End If
						End If
					End If
				End If
			End If
		Else
			'-------------------------------------------------------------------------------
			If TXDataMes = "X" Then
				pointFile = ConvertD_TO_7(pointFile)
				InitializeForFiletransfer("7")
			ElseIf TXDataMes = "Z" Then
				If TXDataMes = "Z" Then pointFile = Convert16_TO_A(pointFile)
				InitializeForFiletransfer("A")
			Else
				InitializeForFiletransfer(TXDataMes)
			End If
		End If
		'-------------------------------------------------------------------------
		If bUniFamily And chkHiSpeed.Checked Then '7/17/11
			Try
				' Only the parse matters; the value is discarded. A non-numeric delay aborts
				' before any HiSpeed command is sent.
				Convert.ToInt32(txtBaudDelay.Text) 'Will error if not decimal characters.
			Catch ex As Exception
				Beep2()
				MsgBox("Baud delay must be decimal characters", CriticalOKOnly, "Baud Delay not Decimal")
				Exit Sub
			End Try
			Send_CommPort("15" & Chr(&H41), "Short") 'ASCII 90 Suffix will come from ModConvFmts.ConvertD_TO_15
			If strCmdStatus = "Fail" Then
				Beep2()
				MsgBox("Setting HiSpeed Format failed. Will Abort!", CriticalOKOnly, "Set Block Size")
				WaitMsg("Off")
				Exit Sub
			End If
			Send_CommPort("145]", "Short") '1/23/12
			If strCmdStatus = "Fail" Then
				Beep2()
				MsgBox("Setting HiSpeed command failed. Will Abort!", CriticalOKOnly, "Set Block Size")
				WaitMsg("Off")
				Exit Sub
			End If
			ioFormat = Mid(txtIOFormat.Text, 1, 2)
			pointFile = ConvertArrays_To_16(ioFormat, pointFile)
			If Not ((ioFormat = "16") OrElse (ioFormat = "0C") OrElse (ioFormat = "Z,")) Then
				pointFile = Remove_LeadingEndingChars(pointFile)
				If strCmdStatus = "Format Not Supported" Then
					Beep2()
					result = MsgBox("HiSpeed only supports IOformats 10-13,16,30-32,35-37,50-53,55-58,70,80-83, 85-89, 90, 94, 96!" & vbCrLf & _
					"Click 'Yes' to proceed at standard speed, or 'No' to Abort", QuestionYN, "HiSpeed Serial Format Error")
					If result = MsgBoxResult.No Then
						WaitMsg("Off")
						Exit Sub
					End If
				End If
			End If
			pointFile = Convert16_TO_15(pointFile) 'Convert to 15,Nn format
			chkPrgBar.Checked = False
		Else
			chkPrgBar.Checked = True '1/14/13
		End If
		' The conversions above can change the array length. The count sent and reported must come
		' from the converted data, not the file.
		filesize = pointFile.Length '3/26/12
		If strCmdStatus = "Fail" Then WaitMsg("Off") : Exit Sub
		If ((strModel = "GangPak") Or (strModel = "280") Or (strModel = "288") Or (strModel = "Series 1000") Or (strModel = "PSX500/1000")) And (numSetSize.Value > 1) Then
			' txtBlockSize holds the chip size in hex, and times the set size it gives the whole
			' group. For example, "8000" with a set of 2 sends "10000;".
			blocksizeAddr = Convert.ToInt32(txtBlockSize.Text, &H10) 'Full block size of group
			blocksizeAddr *= CInt(numSetSize.Text)
			hexsizeAddr = Hex(blocksizeAddr)	'Straight move Block Size field to Command string
			strCmd = hexsizeAddr & ";"
			Send_CommPort(strCmd, "Short")
			If strCmdStatus = "Fail" Then
				Beep2()
				MsgBox("Setting Block Size failed. Will Abort!", CriticalOKOnly, "Set Block Size")
				WaitMsg("Off")
				Exit Sub
			End If
		End If
		' Ford devices load with block size 0 and the Ford RAM start address. Both must be
		' accepted before any data is sent.
		If bFORD_Device Then
			strCmd = "0;"
			Send_CommPort(strCmd, "Short") 'also for Interflash and PA Semi partnums 318-493-01 & -02 - 10/2/06
			If strCmdStatus = "Fail" Then
				Beep2()
				MsgBox("Setting Ford IC Block Size failed. Will Abort!", CriticalOKOnly, "Set Block Size")
				WaitMsg("Off")
				Exit Sub
			End If
			strCmd = strFordRAMStart & "<"
			Send_CommPort(strCmd, "Short")
			If strCmdStatus = "Fail" Then
				Beep2()
				MsgBox("Setting Ford IC RAM Start Address failed. Will Abort!", CriticalOKOnly, "Set Block Size")
				WaitMsg("Off")
				Exit Sub
			End If
		End If
		strWaitMsg = "File Input in process..." & Microsoft.VisualBasic.vbCrLf
		WaitMsg("On")
		Try
			If Not bLPTport Then
				Try
					If Not SerialPort1.IsOpen Then
						SerialPort1.Open()
					End If
				Catch xc As Exception
					Beep2()
					MsgBox("Unable to open Serial Port: " & SerialPort1.PortName & vbCrLf & _
				   "Perhaps already in use by another application?" & Microsoft.VisualBasic.vbCrLf & xc.Message, CriticalOKOnly, "Open Serial Port")
					strCmdStatus = "Fail"
					comport = ""
					WaitMsg("Off")
					Exit Sub
				End Try
			End If
			' The load command is picked by model, and later checks override earlier ones, so an
			' XPRO1 match wins. strStat is the copy shown in the serial monitor.
			strCmd = "I" & vbCr 'Load RAM Code String
			strStat = "I" & Cr
			If strModel = "Stag3000" Then
				strCmd &= vbLf
				strStat = "I" & Cr & Lf
			End If
			If strModel = "Minato1866" Then
				strCmd = "RL" & vbCr
				strStat = "RL" & Cr
			End If
			If strModel = "Minato1890A" Then 'TESTING
				' Minato1890A sends the last byte address: block size times bytes per word, less
				' one. For example, "8000" with a 16-bit word gives "RL0,FFFF".
				blockCount = Convert.ToInt32(txtBlockSize.Text, &H10)
				If intWordSize > 8 Then blockCount *= (intWordSize \ 8)
				blockCount -= 1
				strCmd = "RL0," & Hex(blockCount) & vbCr
				strStat = "RL0," & Hex(blockCount) & Cr
			End If
			If (strModel = "LogicPak") Or (bUniFamily And LogicDevice) Then
				strCmd = "EB]" & vbCr  '5/11/07
				strStat = "EB]" & Cr
			End If
			If InStr(strModel, "XPRO1") <> 0 Then	'10/12/11
				strCmd = "T"
				strStat = "T"
			End If
			If bLPTport Then
				LPTPortWriteIData(pointFile)
				If strCmdStatus = "Fail" Then WaitMsg("Off") : Exit Sub
			Else
				SerialPort1.Write(strCmd) 'Load RAM code 'if no mode change, 74 cd 72.
				frmSerMon.rtbSend.Text = strStat & vbCrLf & frmSerMon.rtbSend.Text
				Application.DoEvents()
				' Collects the Minato reply until a line feed arrives or the port stays empty
				' across a 20 ms pause, whichever comes first.
				If strModel = "Minato1866" Or strModel = "Minato1890A" Then
					Dim strMessage As String = ""
					wait(20)
					Dim dataRead As Boolean = False
					Do Until dataRead
						If SerialPort1.BytesToRead <> 0 Then
							For count = 1 To SerialPort1.BytesToRead
								strMessage = strMessage & Chr(SerialPort1.ReadChar())
							Next
							If InStr(strMessage, vbLf) <> 0 Then
								dataRead = True
							End If
						End If
						wait(20)
						If SerialPort1.BytesToRead = 0 Then Exit Do
					Loop
					strMessage = Format_for_TextDisplay(strMessage)
					frmSerMon.rtbReceive.Text = strMessage & vbCrLf & frmSerMon.rtbReceive.Text
					frmSerMon.rtbSend.Text = "-" & vbCrLf & frmSerMon.rtbSend.Text
					strMessage = ""
				End If
				Application.DoEvents()
				LoadFiletoProgrammer(pointFile, filesize)
			End If '******** F I L E   T R A N S F E R  ****************************
			Application.DoEvents()
			Try 'Fix all Programmer Error handling scenarios. 1/3/06
				strMonitor = ""
				If strModel <> "Stag3000" Then 'For these models, Only look for Key press, no data returned
					c = Now
					wait(200)  'More time needed for FL010 model between session shutdown and programmer update.
					' This timeout stays set after the routine. Only the Stag3000 format D path
					' restores the configured one.
					SerialPort1.ReadTimeout = 5000 '7/7/09 increased from50
					If Not bLPTport Then
						If bUniFamily Then SerialPort1.ReadTimeout = 15000 '6/13/08 (uni used longer timeout before this date.)
						If (strModel = "Minato1866") Or (strModel = "Minato1890A") Then
							strRead = "" '7/16/12
							' ReadByte throws once ReadTimeout passes without data. That lands in
							' the catch below, which sends a break.
							Do
								strRead = strRead & Chr(SerialPort1.ReadByte)
							Loop Until Strings.Right(strRead, 1) = "#"
							strRead1 = Format_for_TextDisplay(strRead)
						ElseIf InStr(strModel, "XPRO1") <> 0 Then '2/5/13
							Dim ctsStart As Date = Now
							Do While Not SerialPort1.CtsHolding
								If Now.Subtract(ctsStart).TotalMilliseconds > SerialPort1.ReadTimeout Then Throw New TimeoutException("Clear to send not received from programmer.")
								wait(20)
							Loop
							strCmd = vbCr
							Send_CommPort(strCmd, "Long")
						Else
							Debug.Print("Readtimeout(ms) = " & SerialPort1.ReadTimeout)
							strRead = SerialPort1.ReadLine 'Get ending message 'This is the hang up point 11/27/07
							' ReadLine has already dropped the newline. The last remaining
							' character is cut and Cr & Lf appended for the monitor display.
							strRead1 = (Mid(strRead, 1, Len(strRead) - 1) & Cr & Lf)
						End If
					Else
						strRead = LPTPortRead()
						strRead = Strings.Left(strRead, Len(strRead) - 1)
						strRead1 = (Mid(strRead, 1, Len(strRead) - 1) & Cr & Lf)
					End If
					frmSerMon.rtbReceive.Text = strRead1 & vbCrLf & frmSerMon.rtbReceive.Text

					Application.DoEvents()
					' "F" plus a carriage return at the start of the reply means the reset key was
					' hit during the load. Stop is sent, the reply is passed to ErrorFind without
					' its last two characters, and the load aborts.
					If Strings.Left(strRead, 2) = "F" & vbCr Then 'A 'F' after the load means the Key has been hit for a Reset during load
						frmSerMon.rtbSend.Text = "X" & Cr &
						Microsoft.VisualBasic.vbCrLf & frmSerMon.rtbSend.Text
						If Not bLPTport Then
							SerialPort1.Write("X" & vbCr) 'This should execute 'STOP' on the Programmer.'This also attempts to 'Clean up' the Hangup below.
							strRead = SerialPort1.ReadLine 'Got hang up here and SP1 showed locked when shutdown by Reset system. 3/14/08
						Else
							strRead = LPTPortRead()
							strRead = Strings.Left(strRead, Len(strRead) - 1)
						End If
						strRead1 = (Mid(strRead, 1, Len(strRead) - 1) & Cr & Lf)
						strRead1 = (Mid(strRead, 1, Len(strRead) - 1) & Cr & Lf)
						frmSerMon.rtbReceive.Text = strRead1 & vbCrLf & frmSerMon.rtbReceive.Text
						strRead = Strings.Left(strRead, Len(strRead) - 2)
						strCmdStatus = "Fail"
						ErrorFind(strRead)
						ProgressBar1.Visible = False
						txtFileBytes.Visible = True
						lblFileBytes.Visible = True
						WaitMsg("Off")
						Exit Sub
					End If
				Else 'Model = Stag3000
					' XON (17) and XOFF (19) are skipped until another character arrives. Then
					' more than five bytes must be buffered within 10 seconds of c. The last seven
					' characters must equal Stag3000StdResp unless the reply ends in XOFF XON.
					If TXDataMes <> "D" Then 'Also need a test for max. length of file waiting. ie. Stag3000OvrN3 22=line02.txt one OVR char
						strRead = Chr(17)
						c = Now
						Do Until (strRead <> Chr(17)) And (strRead <> Chr(19))
							strRead = Chr(SerialPort1.ReadChar)
						Loop
						While SerialPort1.BytesToRead <= 5
							ts1 = Now.Subtract(c)
							If Val(ts1.TotalSeconds) > 10 Then
								MsgBox("Response from Programmer too long. Check connections, baud rate, programmer Remote Mode.", CriticalOKOnly, "Load File")
								WaitMsg("Off")
								Exit Sub
							End If
						End While
						For count = 1 To SerialPort1.BytesToRead
							strRead = strRead & Chr(SerialPort1.ReadChar)
						Next count
						response = Microsoft.VisualBasic.Right(strRead, 7) 'Check last chars for change from OK.
						If (response <> Stag3000StdResp) And (Microsoft.VisualBasic.Right(strRead, 2) <> Chr(19) & Chr(17)) Then
							ErrorFind(Microsoft.VisualBasic.Right(strRead, 7)) 'XOFF?
							strCmdStatus = "Fail"
							WaitMsg("Off")
							Exit Sub
						End If
					ElseIf TXDataMes = "D" Then '3/24/09 Current Stag3000 process for Sgl Chips
						Beep2()
						'2/16/11 Trying a 2nd try when user inputs "reset" to continue for single chips as well.?
						c = Now
						MsgBox("Must use 'RESET' key to continue", CriticalOKOnly, "Completion Step for IOformats B & D")
						'Do until a Reset from the RESET key:
						Try
							strRead = SerialPort1.ReadLine() '12/29/08 'we may have to get 'STAG3000 TRANSFER COMPLETE' here from version 10.00 firmware
						Catch ioe As IOException
							Beep2()
							MsgBox("Failed sending file to Programmer. Check connections, baud rate, programmer Remote Mode." & vbCrLf & ioe.Message, CriticalOKOnly, "Load File")
							frmStag3000ResetMsg.Close()	'11/20/10 User did not press reset in time and the Load serport command failed.  OK?
							WaitMsg("Off")
							' strSerPortTimeout is used as milliseconds, while the monitor field
							' is in seconds, so "3" gives 3000 ms.
							SerialPort1.ReadTimeout = CInt(strSerPortTimeout)
							If frmSerMon.IsHandleCreated And (frmSerMon.mtxtSerReadTimeout.Text <> "") Then
								SerialPort1.ReadTimeout = 1000 * CInt(frmSerMon.mtxtSerReadTimeout.Text)
							End If
							ProgressBar1.Value = 0
							Exit Sub
						End Try
						frmSerMon.rtbReceive.Text = "reset" & vbCrLf & frmSerMon.rtbReceive.Text
						' The label is "D ", up to three characters of company, a space, and up to
						' ten characters of the part number.
						strCmd = "D " & Mid(txtCompany.Text, 1, 3) & " " & Mid(txtPartNumber.Text, 1, 10)
						Send_CommPort(strCmd, "Short")
						If strCmdStatus = "Fail" Then WaitMsg("Off") : Exit Sub
						SerialPort1.ReadTimeout = CInt(strSerPortTimeout)
						If frmSerMon.IsHandleCreated And (frmSerMon.mtxtSerReadTimeout.Text <> "") Then SerialPort1.ReadTimeout = 1000 * CInt(frmSerMon.mtxtSerReadTimeout.Text)
						strMonitor = " (Excluding time awaiting 'RESET'.)"
					End If
				End If
			Catch xe As Exception
				Beep2()
				MsgBox("No response from Programmer after Input." & vbCrLf & _
				"Check for correct IO Format of file." & vbCrLf & _
				"If Serial port, a 'Break' will be sent to try to recover control." & vbCrLf & "(" & xe.Message & ")", CriticalOKOnly, "Load File")
				WaitMsg("Off")
				ProgressBar1.Value = 0
				ProgressBar1.Visible = False
				txtFileBytes.Visible = True
				lblFileBytes.Visible = True
				If Not bLPTport Then
					SerialPort1.BreakState = True
					frmSerMon.rtbSend.Text = "Break" & vbCrLf & frmSerMon.rtbSend.Text
					frmSerMon.rtbReceive.Text = " - " & vbCrLf & frmSerMon.rtbReceive.Text
					wait(500)
					SerialPort1.BreakState = False
				Else
					Send_CommPort(Chr(27), "Short") 'Will try to cancel LPT download.
				End If
				Exit Sub
			End Try
		Catch xe As Exception
			Beep2()
			MsgBox("Failed sending file to Programmer. Check connections, baud rate, programmer Remote Mode." & vbCrLf & _
			"Perhaps Com Port was closed." & vbCrLf & xe.Message, CriticalOKOnly, "Load File")  '3/28/08 Reset for XPort removed possibly corrupting firmware.
			WaitMsg("Off")
			ProgressBar1.Value = 0
			ProgressBar1.Visible = False
			txtFileBytes.Visible = True
			lblFileBytes.Visible = True
			Send_CommPort(Chr(27), "Short") 'Will try to cancel LPT download.
			Exit Sub
		End Try
		ts1 = c.Subtract(d)
		elapsed = ts1.TotalSeconds
		strElapsed = elapsed.ToString("0.0") & " seconds!"
		frmSerMon.rtbSend.Text = "(" & strElapsed & ")" & vbCrLf & frmSerMon.rtbSend.Text
		frmSerMon.rtbReceive.Text = "-" & vbCrLf & frmSerMon.rtbReceive.Text
		temp = CInt(InfoOKOnly)
		If chkShowInfo.Checked Then
			Beep2()
			MsgBox("File transfer complete! Bytes sent = " & filesize & " in " & strElapsed & strMonitor & vbCrLf & vbCrLf & "Will now get checksum from Programmer.", InfoOKOnly, "Load File")
		End If
		'--------------------------------------------------------------------
		If bFORD_Device Then
			' The load ran with block size 0, so the saved Ford block size is restored before the
			' checksum is read.
			strCmd = strFordBlkSize & ";" 'Set bin address back to 0, 9600 baud 10/3/06
			Send_CommPort(strCmd, "Short") '+++ 2260 doesn't respond, but does set the block 0 start bin addr correctly
			If strCmdStatus = "Fail" Then
				Beep2()
				MsgBox("Setting Ford IC Block Size failed. Will Abort!", CriticalOKOnly, "Set Block Size")
				WaitMsg("Off")
				Exit Sub
			End If
		End If
		'---------------------------------------- 14D' STRING HAS to BE AT LAST COMMAND ISSUED TO FORD
		'------------------------------------
		btnChkSum_Click(sender, e) 'chksums RAM. Format strCheckSum removes last 2 ASCII chars NnCRLF
		ProgressBar1.Value = 0
		wait(100)
		ProgressBar1.Visible = False
		lblFileBytes.Visible = True
		txtFileBytes.Visible = True
		Beep2()
		If txtFileCS.Text <> "" Then
			If (TXDataMes = "16") Or (TXDataMes = "91") Or (TXDataMes = "92") Or ((strModel = "201") Or (strModel = "280")) And (TXDataMes = "87") Or (TXDataMes = "0") Or (TXDataMes = "D") Then 'Affects 201 and 280 only
				strMonitor = ""
				' The Minato shows "sum, xor"; its sum is compared.
				If Strings.Right(txtFileCS.Text, 4) <> Strings.Right(txtRAMCS.Text.Split(","c)(0), 4) Then
					strMonitor = "CAUTION: File and RAM Checksums do not agree!" & vbCrLf & vbCrLf
					temp = CInt(CriticalOKOnly)
				End If
			End If
		End If
		If ((strModel = "280") Or (strModel = "288") Or (strModel = "Series 1000") Or (strModel = "PSX500/1000")) And (numSetSize.Value > 1) Then
			' Divides the group size back down so the programmer is left with the single-chip
			' size, e.g. 0x10000 / 2 sends "8000;". It relies on blocksizeAddr from the set-size
			' step before the load.
			blocksizeAddr = blocksizeAddr \ CInt(numSetSize.Text)	'New Full block size of a single chip
			hexsizeAddr = Hex(blocksizeAddr)	'Straight move Block Size field to Command string
			strCmd = hexsizeAddr & ";"
			Send_CommPort(strCmd, "Short")
			If strCmdStatus = "Fail" Then
				Beep2()
				MsgBox("Setting Block Size failed. Will Abort!", CriticalOKOnly, "Reset Block Size")
				WaitMsg("Off")
				Exit Sub
			End If
		End If
		bAbort = False
		Me.Cursor = Cursors.Default
		WaitMsg("Off")
		If temp = CInt(CriticalOKOnly) Then MsgBox(strMonitor & "File: " & txtFileCS.Text & vbCrLf & "RAM: " & txtRAMCS.Text, temp, "Load File")
		'---------------------------------------------------------
		'Reset Hex Editor if active and present:
		For Each f As Form In Application.OpenForms  'Look for a 'frmHexEdit' in the open forms.
			If f.Name = "frmHexEdit" Then
				' An open hex editor is closed when its last address no longer matches the device
				' block size. Otherwise the user is offered a reload from programmer RAM.
				If (CInt(Convert.ToInt32(txtBlockSize.Text, &H10))) - 1 <> Convert.ToInt32(frmHexEdit.txtLastAddr.Text, &H10) Then
					MsgBox("Device Block Size has changed!" & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & _
					"Will now close Hex Editor.", InfoOKOnly, "Block Size Change")
					frmHexEdit.Close() 'If RAM size has changed Hex Editor needs to be closed.
				Else
					result = MsgBox("RAM data has likely changed!" & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & _
					"Reload hex editor from Programmer RAM?", QuestionYN, "Data Change?")
					If result = MsgBoxResult.Yes Then
						frmHexEdit.btnRefresh.PerformClick()
					End If
				End If
				Exit For
			End If
		Next f
		' bRAMcleared is cleared unless the word size text contains a 4.
		If InStr(txtWordSize.Text, "4") = 0 Then bRAMcleared = False
	End Sub


End Class
