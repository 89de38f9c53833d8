' Searches CSV device lists and wall-chart files for IC part numbers, module or adapter names and
' array sizes, and shows each matching row as one fixed-width line in lstDevices. The three search
' buttons choose which files to read. Every file first goes through Common_Setup, which sets the
' chart flags, sizes the shared Device grid and sets the column header. FindPNMatches or
' FindArrayMatches then fills Device and formats each matching row, using the widths
' SearchResultSpacings leaves in intPad. strLastUsed records which search ran last, so the save
' and clipboard buttons head their output with the right search text. Double-clicking a row cuts
' it back into fields by character position and copies them into the main menu.
Imports System.Runtime.InteropServices, System.Text, System.IO, Microsoft.VisualBasic.FileIO

Public Class frmFindDevice

    ''' <summary>
    ''' strLastUsed is set to ICPN, Module or Array by whichever search last filled the list.
    ''' btnSaveList_Click and btnSave_Click read it to choose the search text for the default file
    ''' name and the clipboard heading.
    ''' </summary>
    Dim strLastUsed, strDeviceFileName As String
    ''' <summary>
    ''' Line count of the file last passed to Common_Setup. FindPNMatches loops over rows 2 to this
    ''' value, so row 1 of a file is never listed.
    ''' </summary>
    Dim FileLength As Integer
    ''' <summary>
    ''' Chart flags. Common_Setup clears all ten and sets them from the file name: the 86, 80 and 78
    ''' flags for any file with that prefix, and the L, Mem and Micro flags for one exact file name
    ''' each. SearchResultSpacings and FindPNMatches read them to choose pad widths, field counts
    ''' and which columns name a row.
    ''' </summary>
    Dim b86Chart As Boolean = False
    Dim b80Chart As Boolean = False
    Dim b78Chart As Boolean = False
    Dim b86ChartL As Boolean = False
    Dim b86ChartMem As Boolean = False
    Dim b86ChartMicro As Boolean = False
    Dim b80ChartMem As Boolean = False
    Dim b78ChartMem As Boolean = False
    Dim b80ChartL As Boolean = False
    Dim b78ChartL As Boolean = False
    ''' <summary>
    ''' Grid of the file being searched. Each CSV row goes into one first index, counting from 1,
    ''' and each field into one second index, also from 1, so index 0 in both dimensions stays
    ''' unused. Common_Setup redimensions it to the file's line count and that file's column count
    ''' before each read.
    ''' </summary>
    Dim Device(1, 1) As String
    ''' <summary>
    ''' Width for the current column. SearchResultSpacings writes it and the row formatters read it
    ''' straight after; cases that do not set it keep the width of the column before.
    ''' </summary>
    Dim intPad As Integer
    ''' <summary>
    ''' Only the UniFamily cases of the P/N loop set a model bit here. Cases 17 to 20
    ''' run in order for every IC type, so each device-list P/N search leaves it at 4.
    ''' btnFindModule_Click resets it to 0, so its UniFamily files are not filtered.
    ''' </summary>
    Dim intUniFam As Integer = 0


    ''' <summary>
    ''' Wires every radio button in grpSource to RB_Checkedchanged, so a change of source or IC type
    ''' updates the dependent controls. The logic type is preselected for the logic model or when
    ''' LogicDevice is set, and btnSwitch is shown only when bUniFamily is set.
    ''' </summary>
    Private Sub frmFindDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        For Each ctrl As Control In grpSource.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim rb As RadioButton = DirectCast(ctrl, RadioButton)
                AddHandler rb.CheckedChanged, AddressOf RB_Checkedchanged
            End If
        Next

        If strModel = "LogicPak" Or LogicDevice Then rbtlogic.Checked = True
        txtICPN.Select()
        btnSwitch.Visible = False
        btnSwitch.Text = strModel & vbCrLf & "Search" 'Default
        If bUniFamily Then
            btnSwitch.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Searches by IC part number, or by version alone when the P/N is blank. From the device list
    ''' it searches one file per programmer for the chosen IC type; from a wall chart it searches
    ''' that chart's file. Results from each file are appended to lstDevices. For non-logic types it
    ''' then shows the size from the first memory-chart line containing the P/N.
    ''' </summary>
    Private Sub btnFindPN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindPN.Click

        If Trim(txtICPN.Text) = "" And txtVer.Text = "" Then
            MsgBox("Must Enter IC P/N or Minimum Version. Will Abort!", CriticalOKOnly, "No P/N Entered")
            Exit Sub
        End If
        ' The empty check trims the P/N, so a P/N of only spaces is treated as empty.
        txtICPN.Text = Trim(txtICPN.Text)
        ' An IC type is required because it picks the file suffix below: Logic.csv, Micro.csv or
        ' Mem.csv.
        If Not rbtlogic.Checked And Not rbtMemory.Checked And Not rbtMicro.Checked Then
            MsgBox("Must Select IC Type. Will Abort!", CriticalOKOnly, "No IC Type Entered")
            Exit Sub
        End If
        ' Val returns 0 both for "0" and for text that does not start with a digit, so both are
        ' refused, here and in btnFindModule_Click, before any file is searched.
        If txtVer.Text <> "" And Val(txtVer.Text) = 0 Then
            MsgBox("Version must be numeric only!", CriticalOKOnly)
            Exit Sub
        End If
        Dim strModelSearch As String = ""

        strDeviceFileName = ""
        Dim strMdl As String = ""
        Dim bMatchFound As Boolean = False
        lstDevices.Items.Clear()

        'Search Detail Handler
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the file reads hold the UI thread.
        Application.DoEvents()
        Dim strFndDevice As String = ""
        ' The 80 and 78 charts have no micro files, so a micro choice is turned into memory before
        ' the suffix is picked.
        If rb80WallChart.Checked Or rb78WallChart.Checked Then 'Do This for Wall Chart
            If rbtMicro.Checked Then rbtMemory.Checked = True '80 and 78 chart have no Micro info
        End If
        If rbtlogic.Checked Then
            strFndDevice = "Logic.csv"
        End If

        If rbtMicro.Checked Then
            strFndDevice = "Micro.csv"
        End If

        If rbtMemory.Checked Then
            strFndDevice = "Mem.csv"
        End If
        ' Each index stands for one programmer file. The type filter skips indexes that have no
        ' file for that type: logic searches only indexes 2, 3, 10 and 15 to 20, micro skips 2 to
        ' 5, 22, 23 and 26, and memory skips only 3.
        If rbtDevList.Checked Then
            'for Series22, M60, LogicPak, GangPak, MosPak, UniPak, UniPak2, UniPak2B, 201, 212, 280, 288, 1000, and PSX500/1000
            For i As Integer = 1 To 26
                If rbtlogic.Checked Then
                    If i = 1 Or (i >= 4 And i <= 9) Or (i >= 11 And i <= 14) Or i >= 21 Then Continue For
                ElseIf rbtMicro.Checked Then
                    If i = 2 Or i = 3 Or i = 4 Or i = 5 Or (i >= 22 And i <= 23) Or i = 26 Then Continue For
                ElseIf rbtMemory.Checked Then
                    If i = 3 Then Continue For
                End If
                ' Each case names the file as a fixed prefix plus the type suffix, sets the label
                ' printed first in each result, and sets bMatchFound when strModel is that
                ' programmer. Example: index 10 with memory gives 212Mem.csv and label 212.
                Select Case i
                    Case 1
                        strDeviceFileName = "22" & strFndDevice
                        strMdl = "Series 22"
                        If strModel = "Series 22" Then bMatchFound = True
                    Case 2
                        strDeviceFileName = "60" & strFndDevice
                        strMdl = "Model 60"
                        If strModel = "Model 60" Then bMatchFound = True
                    Case 3
                        strDeviceFileName = "LogicpakLogic.csv"
                        strMdl = "LogicPAK"
                        If strModel = "LogicPak" Then bMatchFound = True
                    Case 4
                        strDeviceFileName = "Gangpak" & strFndDevice
                        strMdl = "Gangpak"
                        If strModel = "GangPak" Then bMatchFound = True
                    Case 5
                        strDeviceFileName = "MospakMem.csv"
                        strMdl = "MOSPak"
                        If strModel = "MOSPak" Then bMatchFound = True
                    Case 6
                        strDeviceFileName = "Unipak" & strFndDevice
                        strMdl = "Unipak"
                        If strModel = "UniPak" Then bMatchFound = True
                    Case 7
                        strDeviceFileName = "Unipak2" & strFndDevice
                        strMdl = "Unipak2"
                        If strModel = "UniPak2" Then bMatchFound = True
                    Case 8
                        strDeviceFileName = "Unipak2b" & strFndDevice
                        strMdl = "Unipak2B"
                        If strModel = "UniPak2B" Then bMatchFound = True
                    Case 9
                        strDeviceFileName = "201" & strFndDevice
                        strMdl = "201"
                        If strModel = "201" Then bMatchFound = True
                    Case 10
                        strDeviceFileName = "212" & strFndDevice
                        strMdl = "212"
                        If strModel = "212" Then bMatchFound = True
                    Case 11
                        strDeviceFileName = "280" & strFndDevice
                        strMdl = "280"
                        If strModel = "280" Then bMatchFound = True
                    Case 12
                        strDeviceFileName = "288" & strFndDevice
                        strMdl = "288"
                        If strModel = "288" Then bMatchFound = True
                    Case 13
                        strDeviceFileName = "1000" & strFndDevice
                        strMdl = "1000"
                        If strModel = "Series 1000" Then bMatchFound = True
                    Case 14
                        strDeviceFileName = "PSX500Dash-" & strFndDevice
                        strMdl = "PSX500/1000"
                        If strModel = "PSX500/1000" Then bMatchFound = True
                    Case 15
                        strDeviceFileName = "Stag3000" & strFndDevice
                        strMdl = "Stag3000"
                        If strModel = "Stag3000" Then bMatchFound = True
                    ' This case never sets bMatchFound, so its file is searched only when all
                    ' programmers are checked.
                    Case 16
                        strDeviceFileName = "GQ-4X" & strFndDevice
                        strMdl = "GQ-4X"
                        bMatchFound = False
                    ' Cases 17 to 20 share one UniFamily file per type. They differ only in the
                    ' bit left in intUniFam, which FindPNMatches uses to keep just that model's
                    ' rows, so the same file can be read up to four times.
                    Case 17
                        strDeviceFileName = "UniFamily-Dash-" & strFndDevice
                        strMdl = "Unisite"
                        If strModel = "UniSite" Then bMatchFound = True
                        intUniFam = 8
                    Case 18
                        strDeviceFileName = "UniFamily-Dash-" & strFndDevice
                        strMdl = "2900"
                        If strModel = "2900" Then bMatchFound = True
                        intUniFam = 1
                    Case 19
                        strDeviceFileName = "UniFamily-Dash-" & strFndDevice
                        strMdl = "3900"
                        If strModel = "3900" Then bMatchFound = True
                        intUniFam = 2
                    Case 20
                        strDeviceFileName = "UniFamily-Dash-" & strFndDevice
                        strMdl = "AutoSite"
                        If strModel = "AutoSite" Then bMatchFound = True
                        intUniFam = 4
                    Case 21
                        strDeviceFileName = "22A+FORD" & strFndDevice
                        strMdl = "Series 22A+F"
                        If strModel = "Series 22A+FORD" Then bMatchFound = True
                    Case 22
                        strDeviceFileName = "Minato1866" & strFndDevice
                        strMdl = "Minato1866"
                        If strModel = "Minato1866" Then bMatchFound = True
                    Case 23
                        strDeviceFileName = "Minato1890A-4.32r1" & strFndDevice
                        strMdl = "Minato1890A"
                        If strModel = "Minato1890A" Then bMatchFound = True
                    Case 24
                        strDeviceFileName = "Digelec804-5" & strFndDevice
                        strMdl = "Digelec804-5"
                        If strModel = "Digelec804-5" Then bMatchFound = True
                    ' Cases 25 and 26 match when strModel contains the name, not only when it
                    ' equals it.
                    Case 25
                        strDeviceFileName = "LogDev-XPRO1_UM1" & strFndDevice
                        strMdl = "XPRO1_UM1"
                        If InStr(strModel, "XPRO1_UM1") Then bMatchFound = True
                    Case 26
                        strDeviceFileName = "LogDev-XPRO1_GD32" & strFndDevice
                        strMdl = "XPRO1_GD32"
                        If InStr(strModel, "XPRO1_GD32") Then bMatchFound = True
                End Select
                ' Without all programmers checked, only the file of the main-menu model is
                ' searched. bMatchFound is cleared after each search so it cannot carry over into
                ' the next index.
                If Not chkAllPrgs.Checked And Not bMatchFound Then Continue For
                FindPNMatches(strDeviceFileName, strMdl, "P/N", txtICPN.Text)
                bMatchFound = False
            Next
        ElseIf rbWallChart.Checked Then
            ' A wall-chart source reads one file named by chart year and type suffix. strMdl is
            ' still empty here, so no model label goes into the rows.
            FindPNMatches("86WChart-" & strFndDevice, strMdl, "P/N", txtICPN.Text)
        ElseIf rb80WallChart.Checked Then
            FindPNMatches("80WChart-" & strFndDevice, strMdl, "P/N", txtICPN.Text)
        ElseIf rb78WallChart.Checked Then
            FindPNMatches("78WChart-" & strFndDevice, strMdl, "P/N", txtICPN.Text)
        End If


        'Get Size from 86WChart
        ' Wants XXXXx or aliases $1XXX x or * 
        '=============================================
        If Not rbtlogic.Checked And Not rbWallChart.Checked Then
            If rbtMemory.Checked Then
                strFndDevice = "86WChart-Mem.csv"
            ElseIf rb80WallChart.Checked Then
                strFndDevice = "80WChart-Mem.csv"
            ElseIf rb78WallChart.Checked Then
                strFndDevice = "78WChart-Mem.csv"
            Else
                GoTo skip
            End If

            Dim strLine As String
            Dim strSize As String
            Dim intDataPosUse, intDatapos, intTemp, intLenUse, x, y As Integer
            ' The file name is relative, so it is opened from the current directory, as are the
            ' other CSV files.
            Using sr As New StreamReader(strFndDevice)
                txtArraySize.Text = "Not Found in Wall Chart"
                Do While Not sr.EndOfStream()
                    strLine = sr.ReadLine() 'Read the file and convert it to a string variable
                    strSize = strLine
                    intDataPosUse = 0
                    intDatapos = 0
                    intTemp = 0
                    ' Tests the line, minus its first two characters and its last one, for the
                    ' typed P/N as a substring. The first line that contains it is used, even when
                    ' it holds a longer P/N.
                    If Mid(strLine, 3, Len(strLine) - 3).Contains(txtICPN.Text) Then
                        'Set position of data: Min at 3rd comma, Max at 4th comma, Array at 5th comma
                        Try
                            ' Each pass cuts the line after its next comma. intDataPosUse sums the
                            ' first three offsets into the third comma's position, intDatapos sums
                            ' four into the fourth comma's position, and intTemp ends as the fifth
                            ' comma's offset past the fourth. Example: a,b,c,D,256x8,... gives 6,
                            ' 8 and 6, so the size is Mid(line, 9, 5) = 256x8 and the model field
                            ' is Mid(line, 7, 1) = D.
                            For x = 1 To 5
                                If x < 4 Then intDataPosUse = InStr(strSize, ",") + intDataPosUse
                                If x < 5 Then intDatapos = InStr(strSize, ",") + intDatapos
                                intTemp = InStr(strSize, ",")
                                strSize = Strings.Right(strSize, Strings.Len(strSize) - intTemp)
                            Next
                            txtArraySize.Text = Trim(Mid(strLine, intDatapos + 1, intTemp - 1))  'use the Temp pos for Array
                            strModelSearch = Trim(Mid(strLine, intDataPosUse + 1, intDatapos - 1 - intDataPosUse)) 'Use rest for Models
                            'Convert to Hex for SEAGO, Unipak1 etc.
                            y = InStr(txtArraySize.Text, "x")
                            Dim X1 As Integer = Strings.Left(txtArraySize.Text, y - 1)
                            Dim Y1 As Integer = Mid(txtArraySize.Text, y + 1, Len(txtArraySize.Text) - y)
                            txtArraySize.Text = strModelSearch & ": " & txtArraySize.Text & " / " & Hex(X1)
                        Catch ex As Exception
                            Exit Do
                        End Try
                        ' Only the first line containing the P/N is used.
                        Exit Do
                    End If
                Loop
            End Using

        End If
skip:

        Beep2()
        'Set a Default if no entries found
        If lstDevices.Items.Count = 0 Then
            ' A placeholder line is added so an empty search still shows a result. Selecting the
            ' P/N text lets the next typing replace it.
            lstDevices.Items.Add("***P/N not found!")
            txtICPN.SelectAll()
        End If
        strLastUsed = "ICPN"
        txtQty.Text = lstDevices.Items.Count
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists the wall-chart rows whose column 5, the array size, contains strSearchString. Rows are
    ''' formatted with the same width rules as FindPNMatches, but with no model label and no version
    ''' filter. The Select sets intMaxCols, the last column printed. Common_Setup then clears the
    ''' flags, sets them again from the same file name and sizes Device for the read below.
    ''' </summary>
    Private Sub FindArrayMatches(ByVal strDeviceFileName As String, ByVal strSearchString As String)

        Dim Lines As String() = File.ReadAllLines(strDeviceFileName)
        Dim intFileLength As Integer = Lines.Length
        Dim intMaxCols As Integer
        Select Case strDeviceFileName
            Case "86WChart-Mem.csv"
                ReDim Device(intFileLength, 17)
                b86ChartMem = True
                intMaxCols = 17 'Changed from 18 on 2/16/23. wasn't retrieving last data column
            Case "86WChart-Micro.csv"
                ReDim Device(intFileLength, 18)
                b86ChartMicro = True
                intMaxCols = 18
            Case "78WChart-Mem.csv", "78WChart-Logic.csv", "80WChart-Logic.csv" '78 Memory and Logic and 80 Logic wall charts only use first 11 columns.
                ReDim Device(intFileLength, 11)
                b78ChartMem = True
                intMaxCols = 11
            Case "80WChart-Mem.csv"
                ReDim Device(intFileLength, 16)
                b80ChartMem = True
                intMaxCols = 16
            Case Else
                Beep2()
                MsgBox("Must select Wall chart as source.", CriticalOKOnly, "Select WallChart as Source")
        End Select

        Common_Setup(strDeviceFileName)
        intFileLength = Lines.Length

        Try
            Using Mylist As New TextFieldParser(strDeviceFileName)

                Mylist.TextFieldType = FieldType.Delimited
                Mylist.SetDelimiters(",")
                Mylist.HasFieldsEnclosedInQuotes = True
                Dim currentRow As String()
                Dim currentField As String
                Dim intRowCount, intFieldCount As Integer
                intRowCount = 1
                intFieldCount = 1
                While Not Mylist.EndOfData
                    Try
                        ' Each good line fills one Device row. A malformed line is reported and
                        ' skipped without advancing intRowCount, so the rows after it move up one
                        ' index.
                        currentRow = Mylist.ReadFields 'Read from file one line of data
                        For Each currentField In currentRow
                            Device(intRowCount, intFieldCount) = currentField
                            intFieldCount += 1
                        Next
                        intRowCount += 1
                        intFieldCount = 1
                    Catch ex As MalformedLineException
                        Beep2()
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try

                End While
            End Using
        Catch ex As Exception
            Beep2()
            MsgBox("Error reading IC part numbers File: " & DevFileName & vbCrLf & "Will abort!")
            Exit Sub
        End Try

        '==========================================

        Dim strName, strData As String
        strName = ""
        strData = ""

        ' Row 1 is skipped as the heading, and so are rows with an empty size. The test is a
        ' substring match, so searching 256x8 also lists a size such as 1256x8.
        For intRowCount As Integer = 2 To intFileLength
            strName = Device(intRowCount, 5)
            If Device(intRowCount, 5) = "" Then
                Continue For
            End If
            If InStr(strName, strSearchString) Then
                ' Column 3 is never printed. Each value is padded to intPad or cut to it, and a
                ' missing value adds nothing, which shifts the columns after it left. The empty
                ' strFld is passed as Model, so the XPRO1 width never applies here.
                For intFieldCount As Integer = 2 To intMaxCols
                    If intFieldCount = 3 Then
                        Continue For
                    End If
                    Dim strFld As String = ""
                    SearchResultSpacings(intFieldCount, strFld)
                    If IsNothing(Device(intRowCount, intFieldCount)) Then
                        strData = strData & ""
                    ElseIf Len(Device(intRowCount, intFieldCount)) <= intPad Then 'test against shortest space allowance to align text columns 
                        strData = strData & Device(intRowCount, intFieldCount).PadRight(intPad)
                    Else
                        strData = strData & Mid(Device(intRowCount, intFieldCount), 1, intPad)
                    End If
                    ' On the 86 memory chart, a slash after columns 9, 11, 13 and 15 joins each
                    ' version with the column after it, matching header pairs such as S22V/Adapt.
                    If (b86ChartMem And (intFieldCount = 9 Or intFieldCount = 11 Or intFieldCount = 13 Or intFieldCount = 15)) Then strData &= "/"
                Next
                lstDevices.Items.Add(strData)
                strData = ""
            End If

        Next
        Beep2()

        If lstDevices.Items.Count = 0 Then
            MsgBox("Mo match found for: " & strSearchString, InfoOKOnly, strSearchString & " Not Found")
        End If
        strLastUsed = "Array"
        txtQty.Text = lstDevices.Items.Count
    End Sub

    ''' <summary>
    ''' Sets intPad, the width of column j in the row being built. Each case starts from a default,
    ''' and later tests overwrite earlier ones, so the last true test wins. Cases 11, 12, 16, 17 and
    ''' 18, and any column past 18, can leave intPad unchanged, keeping the previous column's width.
    ''' Example: a UniFamily programmer file gets 6 at column 10 and keeps 6 at column 11. Type is
    ''' not read.
    ''' </summary>
    Private Sub SearchResultSpacings(ByVal j As Integer, ByVal Model As String, Optional ByVal Type As String = "")

        'Spacings for Listboxes
        Dim b78or80Chart As Boolean = False
        ' b78or80Chart is true for any chart file, 86 included, so the UniFamily width in case 10
        ' applies only to programmer files.
        If b78Chart = True OrElse b80Chart = True OrElse b86Chart = True Then b78or80Chart = True
        Select Case j

            Case 2 'IC Mfg & Device
                intPad = 15
                If b86Chart = True Then intPad = 12
                If b86ChartMicro = True Then intPad = 11
                If b80Chart = True Then intPad = 10
                If b78Chart = True Then intPad = 10
            Case 4 'Array
                intPad = 16
                If b86ChartMem = True Then intPad = 12
                If b86ChartMicro = True Then intPad = 9
                If b80Chart = True Then intPad = 12
                If b78Chart = True Then intPad = 12
            Case 5 'Pins
                intPad = 7
                If b86ChartMem = True Then intPad = 10
                If b86ChartMicro = True Then intPad = 7
                If b80Chart = True Then intPad = 7
                If b78Chart = True Then intPad = 7
            Case 6 'IC Type
                intPad = 9
                If b86ChartL Or b86ChartMem = True Then intPad = 4
                If b86ChartMicro = True Then intPad = 4
                If b80Chart = True Then intPad = 4
                If b78Chart = True Then intPad = 4
            Case 7 'IC Mfg
                intPad = 10
                If b86ChartMem = True Then intPad = 7
                If b86ChartMicro = True Then intPad = 6
                If b80Chart = True Then intPad = 5
                If b78Chart = True Then intPad = 5
            Case 8 'Pkg
                intPad = 13
                If b86ChartL = True Then intPad = 7
                If b86ChartMem = True Or b86ChartMicro = True Then intPad = 3
                If b80Chart = True Then intPad = 7
                If b78Chart = True Then intPad = 7
            Case 9 'LPak
                intPad = 6
                If b86ChartL = True Then intPad = 11
                If b86ChartMem = True Or b86ChartMicro = True Then intPad = 4
                If b80ChartMem = True Then intPad = 12 'char before $ is 0x2010 Hypen
                If b78ChartMem = True Then intPad = 12 'char before $ is 0x2010 Hypen
                If b80ChartL = True Then intPad = 18 'char before $ is 0x2010 Hypen
                If b78ChartL = True Then intPad = 18 'char before $ is 0x2010 Hypen
                '$CP0050,CPVer Chk,Intermec 140 Problem Found,#150     <-- bad char is  0x2010
                'NOTES from 80 & 78 WallCharts:
                '=============================
                '909-/919- = 0x2022 Placement Key'•'  $0402
                '715- = 0x2022 Placement Key'•'  $1_29
                '3100- = 0x005a'Z' placement key for the CP_ Ver = 
                '$Z0010_  ruduces change on one CP_ section plugged into the 3100s as the bit is not mached but the other 
                'sections are crippled or caused to fail on that socket.
            Case 10 'Buzzer
                intPad = 5
                If b86ChartMem = True Then intPad = 9
                If b86ChartMicro = True Then intPad = 10
                If b80ChartMem = True Then intPad = 9
                If b78ChartMem = True Then intPad = 9
                If b80ChartL = True Then intPad = 14
                If b78ChartL = True Then intPad = 14
                If Not b78or80Chart AndAlso bUniFamily = True Then intPad = 6
                ' A Model containing XPRO1 overrides every other width for column 10.
                If InStr(Model, "XPRO1") Then intPad = 12
            Case 11 'Adapt
                If b86ChartMem = True Or b86ChartMicro = True Then intPad = 4
                If b86ChartL = True Then intPad = 10
                If b80ChartMem = True Then intPad = 8
                If b80ChartL = True Then intPad = 9

            Case 12 'AdaptV
                If b86ChartMem = True Or b86ChartMicro = True Then intPad = 9
                If b86ChartL = True Then intPad = 5
                If b80ChartMem = True Then intPad = 8
                If b80ChartL = True Then intPad = 11
                If b78ChartL Then intPad = 10

            Case 13 'M60V
                intPad = 5
                If b86ChartL = True Then intPad = 5
                If b86ChartMem = True Or b86ChartMicro = True Then intPad = 4
                If b80ChartMem = True Then intPad = 9
                If b80ChartL = True Then intPad = 11

            Case 14 'AdapV
                intPad = 5
                If b86ChartL = True Then intPad = 9
                If b86ChartMem = True Or b86ChartMicro = True Then intPad = 9
                If b80ChartMem = True Then intPad = 10
                If b80ChartL = True Then intPad = 10

            Case 15 'UPakV
                intPad = 5
                If b86ChartMem = True Or b86ChartMicro = True Then intPad = 4
                If b80Chart = True Then intPad = 8

            Case 16 'MPakV, GPakV
                If b86ChartMem = True Or b86ChartMicro = True Then intPad = 9

            Case 17 '178 Memory - GangV
                If b86ChartMem = True Then intPad = 4
                If b86ChartMicro = True Then intPad = 2

            Case 18 '86 Char Mem
                If b86ChartMicro = True Then intPad = 12
        End Select
    End Sub

    ''' <summary>
    ''' Prepares one file for reading. It clears every chart flag and sets those that match the
    ''' name, counts the file's lines into FileLength, redimensions Device to that many rows and to
    ''' this file's column count, and sets the header over the list. ReDim without Preserve discards
    ''' the previous contents, so each read starts from an empty grid.
    ''' </summary>
    Private Sub Common_Setup(ByVal strDeviceFileName As String)

        b86Chart = False
        b80Chart = False
        b78Chart = False
        b86ChartL = False
        b86ChartMem = False
        b86ChartMicro = False
        b80ChartMem = False
        b78ChartMem = False
        b80ChartL = False
        b78ChartL = False

        ' The first 8 characters select the chart year for any type; the exact-name tests below
        ' then select the type.
        If Strings.Left(strDeviceFileName, 8) = "86WChart" Then b86Chart = True
        If Strings.Left(strDeviceFileName, 8) = "80WChart" Then b80Chart = True
        If Strings.Left(strDeviceFileName, 8) = "78WChart" Then b78Chart = True
        If strDeviceFileName = "86WChart-Logic.csv" Then b86ChartL = True
        If strDeviceFileName = "86WChart-Mem.csv" Then b86ChartMem = True
        If strDeviceFileName = "86WChart-Micro.csv" Then b86ChartMicro = True
        If strDeviceFileName = "80WChart-Mem.csv" Then b80ChartMem = True
        If strDeviceFileName = "78WChart-Mem.csv" Then b78ChartMem = True
        If strDeviceFileName = "80WChart-Logic.csv" Then b80ChartL = True
        If strDeviceFileName = "78WChart-Logic.csv" Then b78ChartL = True

        Dim csvReader As String() = System.IO.File.ReadAllLines(strDeviceFileName)
        Me.FileLength = csvReader.Length
        ReDim Device(Me.FileLength, 7)
        If strDeviceFileName = "86WChart-Logic.csv" Then
            ReDim Device(FileLength, 15)
            lblFndDevLabel.Text = "Mfg         Device          Type  Pins Fam/Pin  LPak V.;Adapt;Adapt V.  DesignAdap;V.  M60 V.;Adapt  Abel V."
        ElseIf strDeviceFileName = "86WChart-Mem.csv" Then
            ReDim Device(FileLength, 17)
            lblFndDevLabel.Text = "Mfg         Device      Array Sz Pins Fm/Pn Typ S22V/Adapt    UniV/Adapt   Uni2V/Adapt   Uni2BV/Cart   GangV"
        ElseIf strDeviceFileName = "86WChart-Micro.csv" Then
            ReDim Device(FileLength, 18)
            lblFndDevLabel.Text = "Mfg        Device   Array Pin Fm/Pn Typ S22V/Adapt    UniV/Adapt   Uni2V/Adapt  Uni2BV/Cart GngV Charactzer"
        ElseIf strDeviceFileName = "80WChart-Mem.csv" Then
            ReDim Device(FileLength, 16)
            lblFndDevLabel.Text = "Mfg       Device      Array Pins Type Logic  909-/919-   Skt 715- UPak_Rv MPak_Rv Gang950- Char714- Adpt 715-"
        ElseIf strDeviceFileName = "80WChart-Logic.csv" Then
            ReDim Device(FileLength, 14)
            lblFndDevLabel.Text = "Mfg       Device      Array Pins Type Logic  909-/919-         Skt 715-      Out_Func Prd_Terms Mux'd/Muxers"
        ElseIf strDeviceFileName = "78WChart-Mem.csv" Then
            ReDim Device(FileLength, 11)
            lblFndDevLabel.Text = "Mfg       Device      Array Pins Type Logic  909-/919-   Skt 715-"
        ElseIf strDeviceFileName = "78WChart-Logic.csv" Then
            ReDim Device(FileLength, 14)
            lblFndDevLabel.Text = "Mfg       Device      Array Pins Type Logic  909-/919-         Skt 715-      Out_Func Prd_Terms Mux'd/Muxers"

        ElseIf InStr(strDeviceFileName, "UniFamily") Then
            ReDim Device(FileLength, 12)
            lblFndDevLabel.Text = "Programmer  Company        P/N             Type   Pkg      Base/Module            Ver   Notes  Pins"
        ElseIf InStr(strDeviceFileName, "Digelec804") Then
            ReDim Device(FileLength, 13)
            lblFndDevLabel.Text = "Programmer  Company        P/N             Type   Pkg      Base/Module            Ver   Notes  Pins"
        ElseIf InStr(strDeviceFileName, "Minato") Then
            ReDim Device(FileLength, 13)
            lblFndDevLabel.Text = "Programmer  Company        P/N             Pins   Type     Fm/Pinout Adapter      Ver   Notes"
        Else
            'be careful of how this shifts after Pkg
            ReDim Device(FileLength, 12)
            lblFndDevLabel.Text = "Programmer  Company        P/N             Type   Pkg      Fm/Pinout Adapter      Ver   Notes"
        End If
        ' With all programmers checked, results from many files share one list, so one header is
        ' used for all of them.
        If chkAllPrgs.Checked Then 'one header for All Programmer info fields
            lblFndDevLabel.Text = "Programmer  Company        P/N             Type   Pkg      Fm/Pinout Adapter      Ver   Notes"
        End If

    End Sub

    ''' <summary>
    ''' Reads one file into Device and appends a formatted line to lstDevices for each row from 2
    ''' whose name contains strSearchString, or for every row when it is *. Type P/N names rows by
    ''' column 4; any other Type is a module search, which names rows by adapter columns. Before
    ''' matching, rows are filtered by the UniFamily bit, the version box, Generic in column 2 and
    ''' the exact checkbox. The search may then restart at label 5 with a changed string, appending
    ''' more rows.
    ''' </summary>
    Private Sub FindPNMatches(ByVal strDeviceFileName As String, ByVal Model As String, ByVal Type As String, ByVal strSearchString As String)

        'for Series22, M60, LogicPak, GangPak, MosPak, UniPak, UniPak2, UniPak2B, 201, 212, 280, 288, 1000, and PSX500/1000

        Common_Setup(strDeviceFileName)

5:      Try
            ' ReadFields keeps quoted fields whole, so a comma inside quotes does not split a
            ' column. A malformed line is reported and skipped without advancing intRowCount.
            Using Mylist As New TextFieldParser(strDeviceFileName)

                Mylist.TextFieldType = FieldType.Delimited
                Mylist.SetDelimiters(",")
                Mylist.HasFieldsEnclosedInQuotes = True
                Dim currentRow As String()
                Dim currentField As String
                Dim intRowCount, intFieldCount As Integer
                intRowCount = 1
                intFieldCount = 1
                While Not Mylist.EndOfData
                    Try
                        currentRow = Mylist.ReadFields 'Read from file one line of data
                        For Each currentField In currentRow
                            ' No row may have more fields than the second bound Common_Setup gave
                            ' Device. An extra field throws past the inner Catch to the outer one,
                            ' which reports the file and returns without listing any of its rows.
                            Device(intRowCount, intFieldCount) = currentField
                            intFieldCount += 1
                        Next
                        intRowCount += 1
                        intFieldCount = 1
                    Catch ex As MalformedLineException
                        Beep2()
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try

                End While
            End Using
        Catch ex As Exception
            Beep2()
            MsgBox("Error reading IC part numbers File: " & strDeviceFileName & vbCrLf & "Will abort!")
            Exit Sub
        End Try

        '==========================================

        Dim strName, strData As String
        strName = ""
        strData = ""

        ' Last printed column: 10 by default, 11 for UniFamily, or the chart's own count. A chart
        ' count set later overrides the UniFamily value.
        Dim intMaxFields As Integer = 10
        If bUniFamily Then intMaxFields = 11 'Series 1000
        If b86ChartL Then intMaxFields = 15
        If b86ChartMem Then intMaxFields = 17
        If b86ChartMicro Then intMaxFields = 18
        If b80ChartMem Then intMaxFields = 16
        If b80ChartL Then intMaxFields = 13
        If b78ChartMem Then intMaxFields = 11 '78 Mem & Logic Wall charts only use 11 fields, not 13
        If b78ChartL Then intMaxFields = 13

        Dim strVersion As String = ""
        For i As Integer = 2 To Me.FileLength
            'Read in correct Ver Column for selected program:
            'At this point, Drop hyphen, select ver letter. Column 8 always be ver but when divided mem by Versions,letter will be first position of string
            '   McP has one ver field, VerCurrent; formattech has same for both 80 & 78 WallCharts
            'BUT - 86WChart separates versions for BIOS, Current, DIP & CARD for ALL the vaiants in use.
            If Not InStr(strDeviceFileName, "UniFamily") = 0 Then
                'test UniFamily
                If i > 1 Then
                    ' Column 12 holds a hex bit mask of UniFamily models, and a row is kept only
                    ' when the bit left in intUniFam is set. Example: column 12 of C is 12, so 12
                    ' And 8 = 8 keeps the row for bit 8 and 12 And 4 = 4 keeps it for 4, but 12
                    ' And 1 = 0 drops it for bit 1. With intUniFam 0, as in module searches, no
                    ' branch runs and no row is dropped.
                    If intUniFam = 1 Then
                        If ((CLng("&H" & Device(i, 12)) And intUniFam) <> 1) Then Continue For
                    ElseIf intUniFam = 2 Then
                        If ((CLng("&H" & Device(i, 12)) And intUniFam) <> 2) Then Continue For
                    ElseIf intUniFam = 4 Then
                        If ((CLng("&H" & Device(i, 12)) And intUniFam) <> 4) Then Continue For
                    ElseIf intUniFam = 8 Then
                        If ((CLng("&H" & Device(i, 12)) And intUniFam) <> 8) Then Continue For
                    End If
                End If
            End If

            ' A version filter reads column 9 and drops rows with no version. A leading non-digit
            ' is removed first, so A2.5 becomes 2.5. Exact compares CStr(Val) with the typed text,
            ' so typing 2.50 does not match 2.5. Max drops versions above the typed value and Min
            ' drops those below it.
            If txtVer.Text <> "" Then
                If Device(i, 9) = "" Then Continue For
                strVersion = Device(i, 9)
                If Not IsNumeric(Strings.Left(strVersion, 1)) Then strVersion = Strings.Right(strVersion, Len(strVersion) - 1)
                'Exact
                If rbtExact.Checked = True Then
                    If CStr(Val(strVersion)) <> txtVer.Text Then Continue For
                ElseIf rbtMax.Checked = True Then
                    If Val(strVersion) > Val(txtVer.Text) Then Continue For
                ElseIf rbtMin.Checked = True Then
                    If Val(strVersion) < Val(txtVer.Text) Then Continue For
                End If
            End If

            If Not b86Chart And Not b80Chart And Not b78Chart Then
                ' Programmer rows start with the model label padded to 12 characters, for example
                ' 212 followed by nine spaces. This also restarts strData for each programmer row,
                ' while chart rows are cleared after they are added. lstDevices_DoubleClick reads
                ' the label back from these first 12 characters.
                strData = Model & Space(12 - Len(Model))
            End If

            If Not b86Chart And Not b80Chart And Not b78Chart Then 'Programmer 
                If Type = "P/N" Then
                    ' A P/N search names the row by column 4. A module search uses column 8 in
                    ' programmer files. On charts it joins the adapter columns with no separator:
                    ' 9 and 10 for 78; 9, 10, 13, 14 and 15 for 80; and 10, 12, 14 and 16 for 86
                    ' memory. A search text can therefore also match across two adjacent columns.
                    strName = Device(i, 4)
                    If Strings.Left(strDeviceFileName, 8) = "86WChart" Then 'Important for finding completely blank ICPN
                        strName = Device(i, 3)
                    End If
                Else 'For Module/Adapter SearchString
                    strName = Device(i, 8)
                    If Model = "UniSite" Then strName = Device(i, 7) & " " & Device(i, 8)
                End If
            Else 'For Wall Chart
                'Types for Wall Chart: 386, Device
                If Type = "P/N" Then
                    strName = Device(i, 4)
                Else
                    'Module/Adapter for 78, 80, 86 Charts
                    If rb78WallChart.Checked Then 'Wall Chart is from 1978 Data I/O catalog
                        strName = Device(i, 9) & Device(i, 10)
                    ElseIf rb80WallChart.Checked Then 'Wall Chart is from 1980 Data I/O catalog
                        strName = Device(i, 9) & Device(i, 10) & Device(i, 13) & Device(i, 14) & Device(i, 15)
                    Else
                        If b86ChartMem Then
                            strName = Device(i, 10) & Device(i, 12) & Device(i, 14) & Device(i, 16)
                        Else
                            strName = Device(i, 8)
                        End If
                    End If
                End If
            End If

            ' Rows whose column 2 contains Generic are never listed.
            If InStr(Device(i, 2), "Generic") Then Continue For

            'Try excat match on these:
            If (chkExact.Checked And (strName <> strSearchString)) Then Continue For

            ' InStr returns a position, and any nonzero value counts as true, so any substring
            ' matches: 2764 also finds 2764A.
            If InStr(strName, strSearchString) Or strSearchString = "*" Then

                For intFieldCount As Integer = 2 To intMaxFields
                    If intFieldCount = 3 Then
                        Continue For
                    End If
                    SearchResultSpacings(intFieldCount, Model, Type)


                    ' GQ-4X rows print blanks for column 6 and column 8 without padding; all other
                    ' columns follow intPad.
                    If Model = "GQ-4X" And intFieldCount = 6 Then
                        strData &= Space(intPad)
                    ElseIf (Model = "GQ-4X" And intFieldCount = 8) Then
                        strData &= Device(i, intFieldCount)
                    Else

                        If IsNothing(Device(i, intFieldCount)) Then
                            strData = strData & ""
                        ElseIf Len(Device(i, intFieldCount)) <= intPad Then 'test against shortest space allowance to align text columns 

                            'BY P/N selection of pkg will Pad the Stag'd sockets 
                            'This is done by truncating .PadRight spaces to 12 which is just 
                            'space enough for Stagd Code Plug so that the CP is forced into the adjacent socket.  
                            'ONLY FOR STAG's WHICH HAVE 4 SOCKETS
                            If Type = "P/N" And bUniFamily = True And chkAllPrgs.Checked = False Then
                                ' In a UniFamily P/N search without all programmers, columns 7 and
                                ' 8 whose values fit their width print as 12 blanks when no chart
                                ' is chosen. Longer values still go through the cut in the outer
                                ' Else.
                                If (intFieldCount = 7 Or intFieldCount = 8) Then
                                    If rb78WallChart.Checked = False And rb80WallChart.Checked = False And rbWallChart.Checked = False Then 'just a check
                                        strData &= " ".PadRight(12)
                                    Else
                                        strData &= Device(i, intFieldCount).PadRight(intPad)
                                    End If
                                Else
                                    strData &= Device(i, intFieldCount).PadRight(intPad)
                                End If
                            Else
                                strData &= Device(i, intFieldCount).PadRight(intPad)
                            End If

                        Else
                            ' A value longer than intPad is cut to that width: PLCC44-ABC at width
                            ' 7 shows PLCC44-.
                            strData &= Mid(Device(i, intFieldCount), 1, intPad)
                        End If
                    End If
                    If (b86ChartMem And (intFieldCount = 9 Or intFieldCount = 11 Or intFieldCount = 13 Or intFieldCount = 15)) Then strData &= "/"

                Next
                lstDevices.Items.Add(strData)
                If b86Chart Or b80Chart Or b78Chart Then strData = ""
            End If
        Next

        ' A module search containing hyphens runs once more with them removed, appending to the
        ' same list: 715-1234 is searched, then 7151234. The second string has no hyphen, so there
        ' is no further pass.
        If Type = "Module" Then
            If InStr(strSearchString, "-") Then
                strSearchString = Replace(strSearchString, "-", "")
                GoTo 5 'One search again
            End If
        End If
        ' A partial P/N that starts with 27 but not 27C is searched again with C inserted after
        ' 27, so 2764 becomes 27C64. The new text starts with 27C, so there is only one retry.
        If Type = "P/N" And Not chkExact.Checked Then
            If Mid(strSearchString, 1, 2) = "27" And Mid(strSearchString, 1, 3) <> "27C" Then
                strSearchString = Mid(strSearchString, 1, 2) & "C" & Mid(strSearchString, 3, Len(strSearchString) - 2)
                GoTo 5
            End If
        End If


    End Sub

    ''' <summary>
    ''' Searches for a module or adapter. On a chart it reads only that chart's memory file;
    ''' otherwise it reads 35 fixed programmer files in turn, whatever the main-menu model or IC
    ''' type, and appends all results to one list. intUniFam is set to 0 first so that no UniFamily
    ''' rows are dropped.
    ''' </summary>
    Private Sub btnFindModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindModule.Click

        If txtModule.Text = "" Then
            MsgBox("Must Enter Module or Adapter. Will Abort!", CriticalOKOnly, "Module/Adapter Not Entered")
            Exit Sub
        End If
        ' Val gives 0 for text that does not start with a digit, so such a version is refused
        ' before any file is read.
        If txtVer.Text <> "" And Val(txtVer.Text) = 0 Then
            MsgBox("Version must be numeric only!", CriticalOKOnly)
            Exit Sub
        End If
        txtModule.Text = Trim(txtModule.Text)
        Dim strDeviceFileName As String = ""
        Dim strMdl As String = ""
        lstDevices.Items.Clear()

        'Search Detail Handler
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        intUniFam = 0

        If rb78WallChart.Checked Then 'Wall Chart is from 1978 Data I/O catalog
            strDeviceFileName = "78WChart-Mem.csv"
            FindPNMatches(strDeviceFileName, strMdl, "Module", txtModule.Text)
        ElseIf rb80WallChart.Checked Then 'Wall Chart is from the 1980 Data I/O catalog
            strDeviceFileName = "80WChart-Mem.csv"
            FindPNMatches(strDeviceFileName, strMdl, "Module", txtModule.Text)
        ElseIf rbWallChart.Checked Then 'Wall Chart is from 1986 Data I/O catalog
            strDeviceFileName = "86WChart-Mem.csv"
            FindPNMatches(strDeviceFileName, strMdl, "Module", txtModule.Text)
        Else
            ' Each index names one file and the label printed first in its results. The four
            ' UniFamily files share the label UniFamily, which lstDevices_DoubleClick accepts for
            ' the four UniFamily models.
            For i As Integer = 1 To 35
                Select Case i
                    Case 1
                        strDeviceFileName = "22Mem.csv"
                        strMdl = "Series 22"
                    Case 2
                        strDeviceFileName = "22Micro.csv"
                        strMdl = "Series 22"
                    Case 3
                        strDeviceFileName = "60Logic.csv"
                        strMdl = "Model 60"
                    Case 4
                        strDeviceFileName = "60Mem.csv"
                        strMdl = "Model 60"
                    Case 5
                        strDeviceFileName = "201Micro.csv"
                        strMdl = "201"
                    Case 6
                        strDeviceFileName = "201Mem.csv"
                        strMdl = "201"
                    Case 7
                        strDeviceFileName = "212Logic.csv"
                        strMdl = "212"
                    Case 8
                        strDeviceFileName = "212Micro.csv"
                        strMdl = "212"
                    Case 9
                        strDeviceFileName = "280Micro.csv"
                        strMdl = "280"
                    Case 10
                        strDeviceFileName = "288Micro.csv"
                        strMdl = "288"
                    Case 11
                        strDeviceFileName = "212Mem.csv"
                        strMdl = "212"
                    Case 12
                        strDeviceFileName = "280Mem.csv"
                        strMdl = "280"
                    Case 13
                        strDeviceFileName = "288Mem.csv"
                        strMdl = "288"
                    Case 14
                        strDeviceFileName = "GangpakMem.csv"
                        strMdl = "Gangpak"
                    Case 15
                        strDeviceFileName = "LogicpakLogic.csv"
                        strMdl = "LogicPAK"
                    Case 16
                        strDeviceFileName = "UnipakMem.csv"
                        strMdl = "Unipak"
                    Case 17
                        strDeviceFileName = "UnipakMicro.csv"
                        strMdl = "Unipak"
                    Case 18
                        strDeviceFileName = "Unipak2Mem.csv"
                        strMdl = "Unipak2"
                    Case 19
                        strDeviceFileName = "Unipak2Micro.csv"
                        strMdl = "Unipak2"
                    Case 20
                        strDeviceFileName = "Unipak2bMem.csv"
                        strMdl = "Unipak2B"
                    Case 21
                        strDeviceFileName = "Unipak2bMicro.csv"
                        strMdl = "Unipak2B"
                    Case 22
                        strDeviceFileName = "1000Mem.csv"
                        strMdl = "1000"
                    Case 23
                        strDeviceFileName = "1000Micro.csv"
                        strMdl = "1000"
                    Case 24
                        strDeviceFileName = "PSX500Dash-Mem.csv"
                        strMdl = "PSX500/1000"
                    Case 25
                        strDeviceFileName = "PSX500Dash-Micro.csv"
                        strMdl = "PSX500/1000"
                    Case 26
                        strDeviceFileName = "GQ-4XMem.csv"
                        strMdl = "GQ-4X"
                    Case 27
                        strDeviceFileName = "GQ-4XLogic.csv"
                        strMdl = "GQ-4X"
                    Case 28
                        strDeviceFileName = "GQ-4XMicro.csv"
                        strMdl = "GQ-4X"
                    Case 29
                        strDeviceFileName = "UniFamily-Dash-Logic.csv"
                        strMdl = "UniFamily"
                    Case 30
                        strDeviceFileName = "UniFamily-Dash-Mem.csv"
                        strMdl = "UniFamily"
                    Case 31
                        strDeviceFileName = "UniFamily-Dash-Micro.csv"
                        strMdl = "UniFamily"
                    Case 32
                        strDeviceFileName = "UniFamily-Dash-LogicAs.csv"
                        strMdl = "UniFamily"
                    Case 33
                        strDeviceFileName = "LogDev-XPRO1_UM1mem.csv"
                        strMdl = "XPRO1_UM1"
                    Case 34
                        strDeviceFileName = "LogDev-XPRO1_UM1micro.csv"
                        strMdl = "XPRO1_UM1"
                    Case 35
                        strDeviceFileName = "LogDev-XPRO1_GD32mem.csv"
                        strMdl = "XPRO1_GD32"
                End Select
                FindPNMatches(strDeviceFileName, strMdl, "Module", txtModule.Text)
            Next
        End If

        Beep2()
        'Set a Default if no entries found
        If lstDevices.Items.Count = 0 Then
            lstDevices.Items.Add("***Module not found!")
            txtModule.SelectAll()
        End If
        strLastUsed = "Module"
        txtQty.Text = lstDevices.Items.Count
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the header label and every list line, placeholder included, to a text file chosen in
    ''' a dialog, proposing the last search text as the name. File.CreateText replaces any existing
    ''' file of that name.
    ''' </summary>
    Private Sub btnSaveList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveList.Click

        'save mirroring listbox contents as .NotePad file
        If lstDevices.Items.Count = 0 Then
            MsgBox("Nothing in List. Will Abort!", InfoOKOnly)
            Exit Sub
        End If

        Dim strFileName As String
        If strLastUsed = "ICPN" Then
            strFileName = Trim(txtICPN.Text)
        ElseIf strLastUsed = "Module" Then
            strFileName = Trim(txtModule.Text)
        ElseIf strLastUsed = "Array" Then
            strFileName = Trim(txtSizeArray.Text)
        End If

        Dim strShortFileName As String = ""
        Dim fileExt As String = ""
        Dim strPath As String = ""
        strPath = ""
        strShortFileName = ""
        fileExt = ""
        ' strFileName stays Nothing when strLastUsed matches none of the three cases, so it is
        ' emptied before being offered as the dialog's default name.
        If strFileName Is Nothing Then strFileName = ""
        Using dlg As New SaveFileDialog
            dlg.InitialDirectory = frmMainMenu.txtDataFile.Text
            dlg.FileName = strFileName
            dlg.Title = "Save File As..."
            dlg.Filter = "Text File|*.txt|All files (*.*)|*.*"
            dlg.FilterIndex = 1 'Default
            dlg.RestoreDirectory = True
            Dim strTxt As String = ""

            If dlg.ShowDialog = DialogResult.OK Then 'Assigned to the path of an object
                strFileName = dlg.FileName
                strPath = Path.GetDirectoryName(dlg.FileName)
                ' The trailing backslash lets the message below join the path, name and extension
                ' directly.
                If Strings.Right(strPath, 1) <> "\" Then strPath = strPath & "\"

                fileExt = Path.GetExtension(dlg.FileName) 'Extracts the extention from the assigned object path to the variable

                strShortFileName = Path.GetFileNameWithoutExtension(dlg.FileName) 'gets name w/o ext

            Else
                Exit Sub
            End If
        End Using

        ' The dialog is disposed at End Using, but its file name was copied out before that.
        Dim stream As StreamWriter = File.CreateText(strFileName)
        stream.WriteLine(lblFndDevLabel.Text)
        For Each strData As String In lstDevices.Items
            stream.WriteLine(strData)
        Next

        stream.Close()

        Beep2()
        MsgBox("File saved !" & vbCrLf & strPath & strShortFileName & fileExt & vbCrLf & _
               "Best viewed in mono-spaced font.", InfoOKOnly, "File Savwed")
        If chkOpnNP.Checked Then OpenWithNotepad(strFileName)

    End Sub

    ''' <summary>
    ''' Enter in a search box runs the same search as that box's button.
    ''' </summary>
    Private Sub txtModule_keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtModule.KeyUp
        If e.KeyCode = Keys.Enter Then
            btnFindModule_Click(sender, e)
            Exit Sub
        End If
    End Sub

    Private Sub txtICPN_keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtICPN.KeyUp
        If e.KeyCode = Keys.Enter Then
            btnFindPN_Click(sender, e)
            Exit Sub
        End If
    End Sub
    Private Sub txtSizeArray_keyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSizeArray.KeyUp
        If e.KeyCode = Keys.Enter Then
            btnFindArray_Click(sender, e)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs for every source or type radio button. A chart source shows the notes button, hides the
    ''' size box and its label, and clears and disables all programmers and the version box. The 78
    ''' and 80 charts also disable micro and move a micro choice to memory.
    ''' </summary>
    Private Sub RB_Checkedchanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rbWallChart.Checked Or rb80WallChart.Checked Or rb78WallChart.Checked Then
            btnshowNotes.Visible = True
            txtArraySize.Visible = False
            Label3.Visible = False
            chkAllPrgs.Checked = False
            chkAllPrgs.Enabled = False
            txtVer.Enabled = False
        Else
            btnshowNotes.Visible = False
            txtArraySize.Visible = True
            Label3.Visible = True
            chkAllPrgs.Enabled = True
            txtVer.Enabled = True
        End If
        ' Micro is enabled on every change before the chart test, so leaving a 78 or 80 chart
        ' enables it again.
        rbtMicro.Enabled = True 'ReSet
        If rb80WallChart.Checked Or rb78WallChart.Checked Then
            If rbtMicro.Checked Then
                Beep2()
                MsgBox("78/80 Wall Chart not available for Micro devices.", CriticalOKOnly, "No Micro Devices")
                rbtMemory.Checked = True
            End If
            rbtMicro.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' The 86 chart opens its own notes form, and the 78 and 80 charts share another. Show is
    ''' called whether or not the form is already visible.
    ''' </summary>
    Private Sub btnshowNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnshowNotes.Click
        If rbWallChart.Checked Then
            If Not frmDevNotes.Visible Then
                frmDevNotes.Show() 'vs. Using frmFind ensures form on foreground
            Else
                frmDevNotes.Show()
            End If
        ElseIf rb80WallChart.Checked Or rb78WallChart.Checked Then
            If Not frmDevNotes.Visible Then
                frm78_80Chart.Show() 'vs. Using frmFind ensures form on foreground
            Else
                frm78_80Chart.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Needs a wall-chart source, and on the 86 chart a memory or micro type. Lower-casing turns a
    ''' typed X into x, and * is accepted and replaced by x before the search, so 256*8 searches for
    ''' 256x8.
    ''' </summary>
    Private Sub btnFindArray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindArray.Click
        'User enters hex values folowed by x and then byte width

        txtSizeArray.Text = LCase(txtSizeArray.Text) 'Make sure x is lower case.

        If txtSizeArray.Text = "" Or (InStr(txtSizeArray.Text, "x") = 0 And InStr(txtSizeArray.Text, "*") = 0) Then
            MsgBox("At minimum, entered Array Size must include 'x', or '*' as alternate character. But usually as example: 256x8." & vbCrLf & "Will Abort!", CriticalOKOnly)
            Exit Sub
        End If
        Dim strSearchString As String = Trim(txtSizeArray.Text)
        Dim j As Integer
        Dim strDeviceFileName As String
        Dim Device(1, 1) As String

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' The 86 chart picks memory or micro by IC type. The 78 and 80 charts always use their
        ' memory file.
        If rb78WallChart.Checked Then
            strDeviceFileName = "78WChart-Mem.csv"
            ReDim Device(j, 11)
        ElseIf rb80WallChart.Checked Then
            strDeviceFileName = "80WChart-Mem.csv"
            ReDim Device(j, 17)
        ElseIf rbWallChart.Checked Then
            If rbtMemory.Checked Then
                strDeviceFileName = "86WChart-Mem.csv"
                ReDim Device(j, 17)
            ElseIf rbtMicro.Checked Then
                strDeviceFileName = "86WChart-Micro.csv"
                ReDim Device(j, 18)
            Else
                MsgBox("Must be Memory or Micro device selection.")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Else
            Beep2()
            MsgBox("Must select Wall Chart as Source", CriticalOKOnly, "Select Wall Chart as Source")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        lstDevices.Items.Clear()
        txtModule.Text = Trim(txtModule.Text)
        txtSizeArray.Text = Replace(txtSizeArray.Text, "*", "x")

        FindArrayMatches(strDeviceFileName, txtSizeArray.Text)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Ctrl+C copies the selected lines, one per line, and leaves the clipboard alone when nothing
    ''' is selected.
    ''' </summary>
    Private Sub lstDevices_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstDevices.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.C Then
            Dim builder As New StringBuilder
            For Each item In lstDevices.SelectedItems
                builder.AppendLine(item.ToString)
            Next
            If builder.Length > 0 Then
                Clipboard.SetText(builder.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the clicked line back into fields by the fixed widths FindPNMatches used, fills the
    ''' main-menu boxes, then closes this form and the device selector.
    ''' </summary>
    Private Sub lstDevices_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDevices.DoubleClick
        'Autofill the selected programmer's settings and return to Main Menu

        Dim index As Integer = lstDevices.SelectedIndex

        'Get Data

        Dim strNewModel As String = lstDevices.SelectedItem

        Dim strMfg, strPartNo, strPkg, strFam_Pin, strNotes, strAdapt, strArraySize As String


        '======================================================================================
        ' Begin Data Retrieval - Work from last entry to the first of the data set
        '======================================================================================
        Dim strVer, strPrgInfoLbl As String

        ' The first 12 characters hold the padded model label, compared upper-case with the first
        ' 12 of strModel. Label Unipak passes for UniPak, since both become UNIPAK. Label 1000 is
        ' accepted for Series 1000, any row for a model containing XPRO1, and UniFamily for the
        ' four UniFamily models.
        strPrgInfoLbl = Trim(Mid(strNewModel, 1, 12))

        If UCase(strPrgInfoLbl) <> Mid(UCase(strModel), 1, 12) Then
            If strPrgInfoLbl <> "1000" Or strModel <> "Series 1000" Then
                If InStr(strModel, "XPRO1") = 0 Then
                    If Not (strPrgInfoLbl = "UniFamily" And (strModel = "UniSite" Or _
                    strModel = "AutoSite" Or _
                    strModel = "2900" Or strModel = "3900")) Then
                        MsgBox("Programmer of selected device does not agree with selected programmer on Main Menu!", CriticalOKOnly)
                        Exit Sub 'Otherwise, continue:
                    End If
                End If
            End If
        End If

        ' Positions follow the default widths of the programmer rows: label 1 to 12, column 2 from
        ' 13 for 15, column 4 from 28 for 16, column 5 from 44 for 7, column 6 from 51 for 9,
        ' column 7 from 60 for 10, column 8 from 70 for 13, column 9 from 83 for 6, and column 10
        ' from 89 for 5.
        strMfg = Trim(Mid(strNewModel, 13, 15))
        strPartNo = Trim(Mid(strNewModel, 28, 16))
        strPkg = Trim(Mid(strNewModel, 51, 9))
        strFam_Pin = Trim(Mid(strNewModel, 60, 10))
        strAdapt = Trim(Mid(strNewModel, 70, 13))
        strVer = Trim(Mid(strNewModel, 83, 6))
        strArraySize = Trim(Mid(strNewModel, 89, 5))
        strNotes = Trim(Mid(strNewModel, 96, 5))

        frmMainMenu.txtCompany.Text = strMfg
        frmMainMenu.txtPartNumber.Text = strPartNo
        frmMainMenu.txtPackage.Text = strPkg
        frmMainMenu.txtFam_Pin.Text = strFam_Pin
        frmMainMenu.txtVer.Text = strVer
        frmMainMenu.txtAdapter.Text = strAdapt

        'Adapter version is only Notes field
        If InStr(strModel, "XPRO1") Then
            'Take Adapter value from Notes column for UMIs, then take Version value from Adapter column.
            frmMainMenu.txtAdapter.Text = Trim(Mid(strNewModel, 89, 10)) 'Adapter column almost blank except in the case of UMI's
            ' For XPRO1 models the adapter comes from the 10 characters at position 89, and the
            ' version takes the text read from the adapter slot.
            frmMainMenu.txtVer.Text = strAdapt
        End If

        ' Stag rows take the package from the column 5 slot, 7 characters at position 44, and get
        ' no version.
        If strModel = "Stag3000" Then
            frmMainMenu.txtVer.Text = "(not specified)"
            frmMainMenu.txtPackage.Text = Trim(Mid(strNewModel, 44, 7)) 'blank pkg column resrores skrew list
        End If

        ' UniFamily rows get a dash as adapter, and family/pinout comes from the text read at the
        ' Notes position.
        If bUniFamily Then
            frmMainMenu.txtAdapter.Text = "-"
            frmMainMenu.txtFam_Pin.Text = strNotes
        End If

        frmMainMenu.txtWordSize.Text = ""
        frmMainMenu.txtBlockSize.Text = ""
        Dim intPos As Integer
        ' For XPRO1 models the package text holds the block and word sizes. Example: 64K x 8 has x
        ' at 5, so Mid(1, 3) gives 64K. The K is dropped and 64 * 1024 = 65536 gives block size
        ' 10000 in hex. Mid(7, 4) gives 8, so the word size is 8 /.
        If InStr(strModel, "XPRO1") > 0 AndAlso InStr(strPkg, "x") > 1 Then
            intPos = InStr(strPkg, "x")
            strNewModel = Mid(strPkg, 1, intPos - 2) 'truncate Notes after 'x' withe subtract white space
            If InStr(strNewModel, "K") Then
                strNewModel = Mid(strNewModel, 1, Len(strNewModel) - 1)
                Dim i As Integer = Val(strNewModel) * 1024
                strNewModel = Hex(i)
            End If
            frmMainMenu.txtBlockSize.Text = strNewModel
            strNewModel = Mid(strPkg, intPos + 2, Len(strPkg) - intPos + 2)
            frmMainMenu.txtWordSize.Text = strNewModel & " /"
        End If
        ' DeviceChanged is set before SetUpChangedDevice runs on the main menu.
        DeviceChanged = True
        Beep2()
        frmMainMenu.SetUpChangedDevice()
        frmDevSelect.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the main window title, the current time, a line naming the last search, the column
    ''' header and every list line to the clipboard, joined by line breaks.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Set up result format info for p/n search

        Dim strClip, strMiniHead As String
        strClip = ""
        strMiniHead = ""
        If strLastUsed = "ICPN" Then
            If chkAllPrgs.Checked Then
                strMiniHead = "All Models, IC P/N Searched: " & Trim(txtICPN.Text)
            Else
                strMiniHead = "Programmer " & strModel & ", IC P/N Searched: " & Trim(txtICPN.Text)
            End If
        ElseIf strLastUsed = "Module" Then
            strMiniHead = "All Programmer Models, Module Searched: " & Trim(txtModule.Text)
        ElseIf strLastUsed = "Array" Then
            strMiniHead = "Array Searched: " & Trim(txtSizeArray.Text)
        End If
        strClip = frmMainMenu.Text
        ' Removing Main Menu from the window title and appending Now stamps the copy with the
        ' title text and the current date and time.
        strClip = Replace(strClip, "Main Menu", "") & " " & Now
        strClip &= vbCrLf & strMiniHead
        strClip &= vbCrLf & lblFndDevLabel.Text
        For Each strData As Object In lstDevices.Items
            strClip &= vbCrLf & strData
        Next
        My.Computer.Clipboard.SetText(strClip)
        Beep2()
    End Sub
    ''' <summary>
    ''' Passes the P/N text, or else the module text, to the UniFamily detail form's search box and
    ''' shows that form. If both are empty, the box keeps its earlier text.
    ''' </summary>
    Private Sub btnSwitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSwitch.Click

        If txtICPN.Text <> "" And Not txtICPN.Text Is Nothing Then
            frmUniFamICDetail.txtSrchMfg.Text = txtICPN.Text
        ElseIf txtModule.Text <> "" And Not txtModule.Text Is Nothing Then
            frmUniFamICDetail.txtSrchMfg.Text = txtModule.Text
        End If
        frmUniFamICDetail.Show()

    End Sub
End Class
