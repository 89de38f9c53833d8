' Lets the user pick an IC device from a CSV device list and copies the chosen device's fields
' into frmMainMenu; it can also build device-type lists from the attached programmer. A type radio
' button runs GetProgTest and PopulateCompanies, which parse DevFileName into the shared Device
' table and fill the company list. Selecting a company rebuilds lstPartNumber and records Index
' and indexVOffsetArray, so a list position can be turned back into a Device row. btnOK_Click,
' txtModule_click and btnShowOthers_Click use that mapping, or reparse the displayed item text, so
' they must run after a listing made with the same column settings (MfgCol, PNCol and the rest).
' btnType_Click and btnAllICs_Click read the device files into their own local tables and write
' CSV output.
Imports System.IO
Imports System.Text

Public Class frmDevSelect
    Dim Lines() As String
    ''' <summary>
    ''' Parsed device file, one row per kept CSV line, with fields from column 1 on.
    ''' PopulateCompanies resizes it to (FileLength, 13) and, for UniFamily models, trims it to the
    ''' rows actually filled.
    ''' </summary>
    Dim Device(1, 1) As String
    ''' <summary>
    ''' Number of rows the listing loops scan. It starts as the file's line count; for UniFamily
    ''' models it is reset after parsing to the first unused row index.
    ''' </summary>
    Dim FileLength As Integer   'Assigned in Populate form
    ''' <summary>
    ''' Device row of the first item added to lstPartNumber in the current listing, or 0 when
    ''' nothing was listed. List positions are converted back to rows relative to it.
    ''' </summary>
    Dim Index As Integer
    ''' <summary>
    ''' Rows skipped so far by folding or by the version limit during one listing.
    ''' </summary>
    Dim IndexVoffset As Integer
    ''' <summary>
    ''' Device column numbers for each displayed field. lstCompany_SelectedIndexChanged_1 sets them
    ''' per model, and every later reader of Device (btnOK_Click, btnShowOthers_Click,
    ''' txtModule_click) relies on those values.
    ''' </summary>
    Dim MfgCol, PNCol, PkgCol, AdapCol, FPCol, VerCol, FNCol, PinCol, TypeCol As Integer
    Dim UnisiteMFG As String
    ''' <summary>
    ''' For each listed item, the number added to Index plus its list position to give its Device row.
    ''' </summary>
    Dim indexVOffsetArray() As Integer  'added v1.6.0
    ''' <summary>
    ''' Company that was selected before a type radio button reloaded the file, so that the same
    ''' company can be selected again in the new list.
    ''' </summary>
    Dim strPrevMfgselected As String
    ''' <summary>
    ''' True while lstPartNumber lists devices of any company found by module text, instead of one
    ''' company's devices. It changes how btnOK_Click and btnShowOthers_Click parse the selected
    ''' item.
    ''' </summary>
    Dim bDevListedByMdl As Boolean = False  '1.6.0
    ''' <summary>
    ''' lstPartNumber position saved when a listing starts; btnClrTxtModule_Click restores it after
    ''' the module filter is cleared.
    ''' </summary>
    Dim intPrev_lstPartNumnberIndex As Integer

    ''' <summary>
    ''' Builds one letter per enabled type radio button. When exactly one type is enabled, checking
    ''' it fires its CheckedChanged handler, which loads and lists the file. Example: with only
    ''' memory enabled the string is "M", so rbtMemory is checked.
    ''' </summary>
    Private Sub frmDevice_load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strDeviceType As String = ""
        If rbtlogic.Enabled Then strDeviceType = "L"
        If rbtLogicAs.Enabled Then strDeviceType += "A"
        If rbtMemory.Enabled Then strDeviceType += "M"
        If rbtMicro.Enabled Then strDeviceType += "U"
        chkUSiteDetail.Visible = False
        chkUSiteDetail.Checked = False
        btnShowOthers.Enabled = True
        If bUniFamily Then btnShowOthers.Enabled = False
        If Len(strDeviceType) = 1 Then
            Select Case strDeviceType
                Case "A"
                    rbtLogicAs.Checked = True
                Case "L"
                    rbtlogic.Checked = True
                Case "M"
                    rbtMemory.Checked = True
                Case "U"
                    rbtMicro.Checked = True
            End Select
        End If
        ' A logic device from an earlier selection forces the Logic button unless LogicAs is
        ' already checked. Like the checks above, this can fire a CheckedChanged handler that
        ' reloads the list.
        If LogicDevice And Not rbtLogicAs.Checked Then rbtlogic.Checked = True
        If lstPartNumber.SelectedItem Is Nothing Then btnShowOthers.Enabled = False
        lstPartNumber.HorizontalScrollbar = True
        ' Default column legend; the model checks below replace it, so the last matching
        ' assignment is the one shown.
        Label3.Text = "Company,    P/N,    Pkg,    Adapter, Fam/Pinout,    Ver,     Notes:"
        btnShowOthers.Text = "Show all with this Fam/PinOut"
        btnShowOthers.Enabled = True
        If bUniFamily Then
            Label3.Text = "P/N"
            btnShowOthers.Enabled = False
        End If
        If strModel = "Stag3000" Then
            Label3.Text = "  P/N,       Type,     Adapter,   F/P"
        End If
        If strModel = "Digelec804-5" Then
            Label3.Text = "  P/N,       Pins,     Adapter,   Code"
        End If
        If InStr(strModel, "XPRO1") <> 0 Then
            Label3.Text = "  P/N,       Size,     Module,   Code. Algorithm"
            Label8.Enabled = False
            txtVer.Enabled = False
            chkVer.Enabled = False
            chkShowDevNotes.Enabled = False
        End If
        ' The explanatory note is shown only while no part is selected; otherwise the note box is
        ' hidden.
        If strModel = "Series 22" And lstPartNumber.Text = "" Then
            txtDevNote.Text = ControlChars.NewLine + "Note: P/Ns with asterisk were in V03" + ControlChars.NewLine _
            + "device list, but omitted in V5.1." + ControlChars.NewLine _
            + "Yet, seem to be supported by V5.1."
            txtDevNote.Visible = True
        ElseIf bUniFamily And lstPartNumber.Text = "" Then
            txtDevNote.Text = ControlChars.NewLine + "Note: P/Ns ending with asterisk denote" + ControlChars.NewLine _
            + "usage of adapters not from Data I/O." + ControlChars.NewLine _
            + "To find the adapter information, use 'Search IC Devices' button on Main Menu."
            txtDevNote.Visible = True
        Else
            txtDevNote.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reads DevFileName twice. ReadAllLines only sizes Device, and TextFieldParser then fills it
    ''' field by field. The method then walks the rows to build the distinct company list and to
    ''' find the highest version for lblVersion. All three lists are cleared first, so a listing
    ''' built from the previous file is gone.
    ''' </summary>
    Private Sub PopulateCompanies()
        Dim i, j, k, n As Integer
        Dim ThisVer As Single
        Dim HighVer As Single
        Dim Ver As String
        Dim thisline() As String 'added v1.6.0p21

        thisline = System.IO.File.ReadAllLines(DevFileName)  '.NET updated v1.1
        FileLength = thisline.Length()
        ReDim Device(FileLength, 13)
        lstCompany.Items.Clear()
        lstPartNumber.Items.Clear()
        lstOthers.Items.Clear()
        lblVersion.Text = ""

        Try '.NET update v1.1
            Dim ThisFileLine As String = ""
            ' Quoted fields are honoured, so a comma inside quotes stays part of the field.
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(DevFileName)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                MyReader.HasFieldsEnclosedInQuotes = True 'v1.6.0p32
                Dim currentRow As String()
                i = 1
                k = 1
                ' UniFamily files start with a header line, which is read and dropped here, so
                ' their data starts at row 1. Other files keep their header in row 1.
                If bUniFamily Then currentRow = MyReader.ReadFields()

                Do
                    Try
                        ' Fields go into Device(i, 1), Device(i, 2) and so on. A row is kept only
                        ' when i is advanced below; otherwise the next line overwrites it.
                        currentRow = MyReader.ReadFields()
                        For Each currentField As String In currentRow
                            Device(i, k) = currentField
                            k = k + 1
                        Next
                        ' Each of the four model strings tests one bit (8, 1, 2 or 4) of the hex
                        ' value in column 12 and keeps the row only when that bit is set. The
                        ' masked integer is compared as text. Example: "0C" is 12, so the bit-8
                        ' and bit-4 tests keep the row and the bit-1 and bit-2 tests drop it. Any
                        ' other model keeps every row.
                        If strModel = "UniSite" Then
                            ThisFileLine = (CInt("&H" & Device(i, 12)) And 8)
                            If ThisFileLine = "8" Then i = i + 1
                        ElseIf strModel = "2900" Then
                            ThisFileLine = (CInt("&H" & Device(i, 12)) And 1)
                            If ThisFileLine = "1" Then i = i + 1
                        ElseIf strModel = "3900" Then
                            ThisFileLine = (CInt("&H" & Device(i, 12)) And 2)
                            If ThisFileLine = "2" Then i = i + 1
                        ElseIf strModel = "AutoSite" Then
                            ThisFileLine = (CInt("&H" & Device(i, 12)) And 4)
                            If ThisFileLine = "4" Then i = i + 1
                        Else
                            i = i + 1
                        End If
                        k = 1
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        Beep2()
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                Loop While Not MyReader.EndOfData

                ' After the loop, i is one past the last kept row. UniFamily tables are copied
                ' into an array of exactly rows 0 to i - 1, and FileLength becomes i, so the
                ' listing loops stop at the last real row.
                If bUniFamily Then
                    'Remove last line, which is coming as devicev(i,0) and (i+1,0) = 0 'v1.6.0p21
                    Dim aTempArray(i - 1, 13) As String
                    For j = 0 To i - 1
                        For k = 0 To 13
                            aTempArray(j, k) = Device(j, k)
                        Next
                    Next
                    Device = aTempArray
                    FileLength = i
                End If

            End Using

        Catch ex As Exception
            Beep2()
            MsgBox("Error reading IC part numbers File at Line: " & CStr(i) & ControlChars.NewLine _
                   & "Prior line: " & Device(i - 1, 1) & " " & Device(i - 1, 4) & ControlChars.NewLine _
                   & DevFileName & ControlChars.NewLine + ControlChars.NewLine _
                   & "Will abort!")
            Exit Sub
        End Try


        ThisVer = 0 : HighVer = 0 : Ver = ""
        'DI Header: Company #, abbrev, Part Nos., pkg types, fam pin, adapt list, dash rev #, Footnts, Req'd adapts, configs, data ver, checksum
        lstCompany.Items.Clear()
        ' j is the company column and n the version column of Device.
        j = 2        'Column for actual Company column of variable CompanyDeviceFile
        n = 9
        ' The upper bound is evaluated once, before i is reused as the counter, so rows 2 up to
        ' the last kept row are scanned.
        For i = 2 To i - 1
            ' k is how many trailing characters to drop from a V-prefixed version: one normally,
            ' two when the last character is not a digit. Example: "V5.1" gives Mid("V5.1", 2, 3)
            ' = "5.1", and "V5.1a" also gives Mid(..., 2, 3) = "5.1".
            k = 1 'Length return for numeric determination
            If Not IsNumeric(Strings.Right(Device(i, n), 1)) Then k = 2
            If UCase(Mid(Device(i, n), 1, 1)) = "V" Then
                ' A V-prefixed value of two characters or fewer counts as version 0.
                If Len(Device(i, n)) > 2 Then
                    ThisVer = CSng(Mid(Device(i, n), 2, Len(Device(i, n)) - k))
                Else
                    ThisVer = 0
                End If
            ElseIf Device(i, n) = "#N/A" Then
                ThisVer = 0
            ElseIf IsNumeric(Device(i, n)) Then
                ThisVer = CSng(Device(i, n))
            End If
            ' A company is added when it differs from the row above, so the list has one entry per
            ' contiguous run of rows. A company whose rows are split by another company appears
            ' twice.
            If i = 2 Then
                lstCompany.Items.Add(Device(i, j))
                HighVer = ThisVer
            ElseIf Device(i, j) <> Device(i - 1, j) Then
                lstCompany.Items.Add(Device(i, j))
            End If
            If ThisVer > HighVer Then HighVer = ThisVer
        Next
        ' A single company is selected at once, which fires lstCompany_SelectedIndexChanged_1 and
        ' lists its parts.
        If lstCompany.Items.Count = 1 Then lstCompany.SelectedIndex = 0
        lblQtySelCosICs.Text = ""
        lblQtyCos.Text = CStr(lstCompany.Items.Count)
        ' One less than FileLength, which for non-UniFamily files is the file's line count.
        lblQtyICs.Text = CStr(FileLength - 1) 'CompanyDeviceFile
        ' The "n1" format shows one decimal, e.g. 5.1 or 16.0. Fixed strings for some models
        ' replace it below.
        lblVersion.Text = "Ver: " & HighVer.ToString("n1")
        If strModel = "Model 60" And rbtLogicAs.Checked Then lblVersion.Text = "Ver:16.0"
        If strModel = "Stag3000" Then lblVersion.Text = "Ver:23.0"
        If strModel = "Digelec804-5" Then lblVersion.Text = "Nov 89"
        lblFile.Text = "File:" & DevFileName
        lstCompany.Focus() ' Fix in v1.5.0a
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button being cleared and for the one being set, so only
    ''' the newly checked button goes on. The handler saves the selected company, reloads the file,
    ''' then assigns the saved name back to lstCompany. If the new file has no such company,
    ''' SelectedItem stays Nothing and the note says so.
    ''' </summary>
    Private Sub rbtlogic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtlogic.CheckedChanged
        Dim strTxt As String
        If Not rbtlogic.Checked Then Exit Sub
        strTxt = "Logic"
        If Not lstCompany.SelectedItem Is Nothing Then strPrevMfgselected = lstCompany.SelectedItem
        ' GetProgTest runs first; the existence check below and PopulateCompanies use whatever
        ' DevFileName holds after it.
        GetProgTest()
        If Not My.Computer.FileSystem.FileExists(DevFileName) Then
            Beep2()
            MsgBox("Logic Device File not found!", CriticalOKOnly, "Get File: " & DevFileName)
            Exit Sub
        End If
        PopulateCompanies()
        ' A String compared with = Nothing is also equal to "", so an empty saved name counts as
        ' none.
        If Not strPrevMfgselected = Nothing Then
            lblQtySelCosICs.Text = ""
            ' Assigning an item that is in the list selects it and fires
            ' lstCompany_SelectedIndexChanged_1, which builds the part list.
            lstCompany.SelectedItem = strPrevMfgselected
            If lstCompany.SelectedItem Is Nothing Then  'v1.6.0p21
                txtDevNote.Text = strPrevMfgselected + ControlChars.NewLine _
                + "has no " + strTxt + " devices to list." + ControlChars.NewLine _
                + "Select Company from left panel."
                txtDevNote.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as rbtlogic_CheckedChanged for the LogicAs type. The not-found message reuses the
    ''' Logic wording.
    ''' </summary>
    Private Sub rbtlogicAs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtLogicAs.CheckedChanged
        Dim strTxt As String
        If Not rbtLogicAs.Checked Then Exit Sub
        strTxt = "LogicAS"
        If Not lstCompany.SelectedItem Is Nothing Then strPrevMfgselected = lstCompany.SelectedItem
        GetProgTest()
        If Not My.Computer.FileSystem.FileExists(DevFileName) Then
            Beep2()
            MsgBox("Logic Device File not found!", CriticalOKOnly, "Get File: " & DevFileName)
            Exit Sub
        End If
        PopulateCompanies()
        If Not strPrevMfgselected = Nothing Then
            lblQtySelCosICs.Text = ""
            lstCompany.SelectedItem = strPrevMfgselected
            If lstCompany.SelectedItem Is Nothing Then  'v1.6.0p21
                txtDevNote.Text = strPrevMfgselected + ControlChars.NewLine _
                + "has no " + strTxt + " devices to list." + ControlChars.NewLine _
                + "Select Company from left panel."
                txtDevNote.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as rbtlogic_CheckedChanged for the memory type.
    ''' </summary>
    Private Sub rbtMemory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtMemory.CheckedChanged
        Dim strTxt As String
        If Not rbtMemory.Checked Then Exit Sub
        strTxt = "Memory"
        If Not lstCompany.SelectedItem Is Nothing Then strPrevMfgselected = lstCompany.SelectedItem
        GetProgTest()
        If Not My.Computer.FileSystem.FileExists(DevFileName) Then
            Beep2()
            MsgBox("Memory Device File not found!", CriticalOKOnly, "Get File: " & DevFileName)
            Exit Sub
        End If
        PopulateCompanies()
        If Not strPrevMfgselected = Nothing Then
            lblQtySelCosICs.Text = ""
            lstCompany.SelectedItem = strPrevMfgselected
            If lstCompany.SelectedItem Is Nothing Then  'v1.6.0p21
                txtDevNote.Text = strPrevMfgselected + ControlChars.NewLine _
                + "has no " + strTxt + " devices to list." + ControlChars.NewLine _
                + "Select Company from left panel."
                txtDevNote.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as rbtlogic_CheckedChanged for the micro type.
    ''' </summary>
    Private Sub rbtMicro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtMicro.CheckedChanged
        Dim strTxt As String
        If Not rbtMicro.Checked Then Exit Sub
        strTxt = "Micro"
        If Not lstCompany.SelectedItem Is Nothing Then strPrevMfgselected = lstCompany.SelectedItem
        GetProgTest()
        If Not My.Computer.FileSystem.FileExists(DevFileName) Then
            Beep2()
            MsgBox("Micro Device File not found!", CriticalOKOnly, "Get File: " & DevFileName)
            Exit Sub
        End If
        PopulateCompanies()
        If Not strPrevMfgselected = Nothing Then
            lblQtySelCosICs.Text = ""
            lstCompany.SelectedItem = strPrevMfgselected
            If lstCompany.SelectedItem Is Nothing Then  'v1.6.0p21
                txtDevNote.Text = strPrevMfgselected + ControlChars.NewLine _
                + "has no " + strTxt + " devices to list." + ControlChars.NewLine _
                + "Select Company from left panel."
                txtDevNote.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds lstPartNumber. With no module text it lists the selected company's rows, padded
    ''' into fixed-width columns for the current model. Otherwise it lists rows of any company whose
    ''' adapter column contains the module text. While listing it sets Index and fills
    ''' indexVOffsetArray so a list position can be turned back into a Device row, and it tries to
    ''' reselect the device that was selected before.
    ''' </summary>
    Private Sub lstCompany_SelectedIndexChanged_1(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) Handles lstCompany.SelectedIndexChanged
        Dim strThisModuleList As String
        Dim length, length_lastcommaPosition As Integer
        Dim strModule As String
        Dim strMfgThisDev As String
        Dim Ver As String


        ' A Nothing sender comes from txtModule_DoubleClick, which needs the module filter kept. A
        ' real event clears the filter and leaves module mode.
        If Not sender Is Nothing Then txtModule.Text = "" : bDevListedByMdl = False 'This is called by Populate
        ' btnClrTxtModule_Click passes itself as sender, so the position saved before the module
        ' listing survives for it to restore.
        If sender IsNot btnClrTxtModule Then intPrev_lstPartNumnberIndex = lstPartNumber.SelectedIndex
        txtDevNote.Visible = False
        Application.DoEvents() 'Allows text box to be cleared.
        strThisModuleList = ""
        strModule = ""
        length = 0
        ' Takes the P/N before the first comma of the selected item and finds the first row of the
        ' selected company with that P/N; DevIndex then holds that row so the device can be
        ' reselected in the new list. If no row matches, DevIndex keeps its earlier value. An item
        ' with no comma gives Mid a negative length, which throws and is reported by the Catch.
        Try 'To see if DeviceIndex needs to be adjusted due to logical Mfg listing.
            If Not lstPartNumber.SelectedItem Is Nothing Then
                For SrchIndex As Integer = 2 To FileLength - 1
                    length = InStr(lstPartNumber.SelectedItem, ",")
                    strModule = Trim(Mid(lstPartNumber.SelectedItem, 1, length - 1))
                    If Device(SrchIndex, 2) = CStr(lstCompany.SelectedItem) And Device(SrchIndex, 4) = strModule Then ' Fix in v1.5.0a *NOTE the LogicalIndex would preclude the same Mfg/pn combo for different logical models
                        DevIndex = SrchIndex
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("Error" + ControlChars.NewLine + ex.Message)
        End Try
        lstPartNumber.Items.Clear() 'v1.6.0 test. Moved here to fix listing after Mfg or Adapter Dbl-clicks
        lstOthers.Items.Clear()
        ' Index restarts at 0 so that the first listed row sets it again below.
        Index = 0
        ' Default Device column numbers; models whose files lay out fields differently replace
        ' some of them below.
        MfgCol = 2
        PNCol = 4
        TypeCol = 5
        PkgCol = 6
        FPCol = 7
        AdapCol = 8
        VerCol = 9
        FNCol = 10
        PinCol = 11
        If bUniFamily Then
            AdapCol = 7
            FPCol = 8
            FNCol = 10
        End If
        If strModel = "Stag3000" Then 'v1.6.0b34
            TypeCol = 5
            FPCol = 7
            AdapCol = 8
        End If
        If strModel = "Digelec804-5" Then 'v1.6.0p21
            PkgCol = 7
            FPCol = 9
            AdapCol = 12
            VerCol = 10
        End If
        If strModel = "LogDev XPRO" Then '1.6.0 Test
        End If
        strMfgThisDev = ""
        Ver = ""
        IndexVoffset = 0
        ' One offset slot for each possible list position.
        ReDim indexVOffsetArray(FileLength)  'added v1.6.0
        length = FileLength
        ' UniFamily tables were trimmed to rows 0 to FileLength - 1, so the last usable row is
        ' FileLength - 1.
        If bUniFamily Then length = FileLength - 1 'To fix extra carriage return error v1.6.0p21
        Dim pnPad As String = ""
        Dim typePad As String = ""
        Dim adapPad As String = ""
        Dim pkgPad As String = ""
        Dim famPinPad As String = ""
        Dim footnotePad As String = ""
        Dim pinsPad As String = ""
        Dim verPad As String = ""
        Dim strPAL As String = ""
        If bUniFamily Then
            ' The digit line marks the character widths that the pads below use; the next
            ' assignment replaces it with the field names that are shown.
            lblHeader.Text = "12345678901234567, 1234, 1234, 123456789012345, 1234" 'temp only v1.6.0p21
            lblHeader.Text = "Part Number      , Pkg., Pins, FootNotes      , Ver"
        End If
        If InStr(strModel, "Series 22") <> 0 Then
            lblHeader.Text = "Part No.   , Type  , Pkg., Opt; Adapter , Fm/Pn, Ver, Notes"
        End If
        ' Matches the two named models, any model containing "Pak", and any three-character model
        ' starting with "2". The listing loop uses the same test to pick the padded layout.
        If strModel = "LogicPak" OrElse strModel = "Model 60" OrElse InStr(strModel, "Pak") <> 0 _
            OrElse (Strings.Left(strModel, 1) = "2" AndAlso Len(strModel) = 3) Then
            lblHeader.Text = "1234567890123456, 1234567, 1234, 12345678901, 12345678, 1234"
            lblHeader.Text = "Part Number     , Type   , Pkg , Adapter    , Fam/Pin , Ver"
        End If
        If strModel = "Stag3000" Then lblHeader.Text = "Part Number       , Type  , Adapter , Code "
        If strModel = "Minato1890A" Then lblHeader.Text = "Part No.   , Pins  , Type  , Adapter      , Code , Ver" 'v1.6.0p21
        If InStr(strModel, "XPRO1") <> 0 Then lblHeader.Text = "Part Number          , Array     , Adapter    , CD, Algorithm"
        If strModel = "PSX500/1000" Then lblHeader.Text = "Part Number   , Pkg., Rail         , Fam/Pin  , Ver  ,Notes" 'v1.6.0p21
        ' Scans every Device row. The company or module tests decide what is listed, so rows of
        ' other companies cost only a comparison.
        For DeviceIndex As Integer = 1 To length
            pnPad = ""
            typePad = ""
            pkgPad = ""
            adapPad = ""
            famPinPad = ""
            footnotePad = ""
            pinsPad = ""
            verPad = ""

            ' Company mode: an empty box or "#N/A" means no module filter, and only rows of the
            ' selected company are listed.
            If txtModule.Text = "" Or String.IsNullOrEmpty(txtModule.Text) Or txtModule.Text = "#N/A" Then
                If Device(DeviceIndex, MfgCol) = CStr(lstCompany.SelectedItem) Then
                    ' Unless detail view is checked, UniFamily rows are folded to one item per
                    ' P/N: a row whose P/N equals the row above is skipped. Skips after the first
                    ' listed item are counted in IndexVoffset. A skip before it is not counted,
                    ' because that row lies before Index and does not shift the mapping.
                    If (bUniFamily) And chkUSiteDetail.Checked = False Then
                        If DeviceIndex > 1 Then
                            If Device(DeviceIndex, PNCol) = Device(DeviceIndex - 1, PNCol) Then
                                If Index <> 0 Then IndexVoffset += 1
                                Continue For ' skips to the next itteration
                            End If
                        End If
                        ' Each pad brings a field up to a fixed width so the commas line up under
                        ' lblHeader; a field already at or over the width gets no pad. Example: a
                        ' 5-character P/N gets 12 spaces, making 17.
                        If Len(Device(DeviceIndex, PNCol)) < 17 Then pnPad = StrDup(17 - Len(Device(DeviceIndex, PNCol)), " ")
                        If Len(Device(DeviceIndex, PkgCol)) < 4 Then pkgPad = StrDup(4 - Len(Device(DeviceIndex, PkgCol)), " ")
                        If Len(Device(DeviceIndex, FNCol)) < 15 Then footnotePad = StrDup(15 - Len(Device(DeviceIndex, FNCol)), " ")
                        If Len(Device(DeviceIndex, PinCol)) < 4 Then pinsPad = StrDup(4 - Len(Device(DeviceIndex, PinCol)), " ")
                        'NOTE pin48 worst case Ample / Carlisle v1.6.0p30
                        strThisModuleList = Device(DeviceIndex, PNCol) + pnPad + ", " + Device(DeviceIndex, PkgCol) + pkgPad + ", " + Device(DeviceIndex, PinCol) + ", " + pinsPad + Device(DeviceIndex, FNCol) + footnotePad + ", " + Device(DeviceIndex, VerCol)
                    Else
                        ' Per-model layouts whose widths match the header set above for that
                        ' model. The final Else joins all fields unpadded.
                        If strModel = "Stag3000" Then
                            If Len(Device(DeviceIndex, PNCol)) < 18 Then pnPad = StrDup(18 - Len(Device(DeviceIndex, PNCol)), " ")
                            If Len(Device(DeviceIndex, TypeCol)) < 6 Then typePad = StrDup(6 - Len(Device(DeviceIndex, TypeCol)), " ")
                            If Len(Device(DeviceIndex, AdapCol)) < 8 Then adapPad = StrDup(8 - Len(Device(DeviceIndex, AdapCol)), " ")
                            strThisModuleList = Device(DeviceIndex, PNCol) + pnPad + ", " + Device(DeviceIndex, TypeCol) + typePad + ", " + Device(DeviceIndex, AdapCol) + adapPad + ", " + Device(DeviceIndex, FPCol) 'v1.6.0p25
                        ElseIf strModel = "Digelec804-5" Then 'v1.6.0p21
                            ' Fields 10 and 11 are shown joined by a slash in the last column.
                            strThisModuleList = Device(DeviceIndex, PNCol) + ", " + Device(DeviceIndex, PkgCol) + ", " + Device(DeviceIndex, AdapCol) + ", " _
                            + Device(DeviceIndex, FPCol) + ", " + Device(DeviceIndex, 10) + "/" + Device(DeviceIndex, 11)
                        ElseIf InStr(strModel, "Pak") <> 0 OrElse strModel = "Model 60" _
                            OrElse (Strings.Left(strModel, 1) = "2" AndAlso Len(strModel) = 3) Then 'v1.6.0p23
                            If Len(Device(DeviceIndex, PNCol)) < 16 Then pnPad = StrDup(16 - Len(Device(DeviceIndex, PNCol)), " ")
                            If Len(Device(DeviceIndex, TypeCol)) < 7 Then typePad = StrDup(7 - Len(Device(DeviceIndex, TypeCol)), " ")
                            If Len(Device(DeviceIndex, PkgCol)) < 4 Then pkgPad = StrDup(4 - Len(Device(DeviceIndex, PkgCol)), " ")
                            If Len(Device(DeviceIndex, AdapCol)) < 11 Then adapPad = StrDup(11 - Len(Device(DeviceIndex, AdapCol)), " ")
                            If Len(Device(DeviceIndex, FPCol)) < 8 Then famPinPad = StrDup(8 - Len(Device(DeviceIndex, FPCol)), " ") 'Fix in v1.5.0a: If statement added
                            strThisModuleList = Device(DeviceIndex, PNCol) + pnPad + ", " + Device(DeviceIndex, TypeCol) + typePad + ", " + Device(DeviceIndex, PkgCol) + pkgPad + ", " + Device(DeviceIndex, AdapCol) + adapPad + ", " _
                            + Device(DeviceIndex, FPCol) + famPinPad + ", " + Device(DeviceIndex, VerCol)
                        ElseIf InStr(strModel, "XPRO1") <> 0 Then 'v1.6.0
                            If Len(Device(DeviceIndex, PNCol)) < 21 Then pnPad = StrDup(21 - Len(Device(DeviceIndex, PNCol)), " ")
                            If Len(Device(DeviceIndex, PkgCol)) < 10 Then pkgPad = StrDup(10 - Len(Device(DeviceIndex, PkgCol)), " ")
                            If Len(Device(DeviceIndex, AdapCol)) < 11 Then adapPad = StrDup(11 - Len(Device(DeviceIndex, AdapCol)), " ")
                            If Len(Device(DeviceIndex, FPCol)) < 2 Then famPinPad = StrDup(2 - Len(Device(DeviceIndex, FPCol)), " ")
                            If Len(Device(DeviceIndex, FNCol)) < 9 Then footnotePad = StrDup(9 - Len(Device(DeviceIndex, FNCol)), " ")
                            strThisModuleList = Device(DeviceIndex, PNCol) + pnPad + ", " + Device(DeviceIndex, PkgCol) + pkgPad + ", " + Device(DeviceIndex, AdapCol) + adapPad + ", " _
                            + Device(DeviceIndex, FPCol) + famPinPad + ", " + Device(DeviceIndex, FNCol)
                        ElseIf InStr(strModel, "Series 22") <> 0 Then  'v1.6.0 Test
                            If Len(Device(DeviceIndex, PNCol)) < 11 Then pnPad = StrDup(11 - Len(Device(DeviceIndex, PNCol)), " ")
                            If Len(Device(DeviceIndex, TypeCol)) < 6 Then typePad = StrDup(6 - Len(Device(DeviceIndex, TypeCol)), " ")
                            If Len(Device(DeviceIndex, PkgCol)) < 4 Then pkgPad = StrDup(4 - Len(Device(DeviceIndex, PkgCol)), " ")
                            If Len(Device(DeviceIndex, AdapCol)) < 13 Then adapPad = StrDup(13 - Len(Device(DeviceIndex, AdapCol)), " ") 'F22 may need more space during update
                            strThisModuleList = Device(DeviceIndex, PNCol) + pnPad + ", " + Device(DeviceIndex, TypeCol) + typePad + ", " + Device(DeviceIndex, PkgCol) + pkgPad + ", " + Device(DeviceIndex, AdapCol) + adapPad + ", " _
                            + Device(DeviceIndex, FPCol) + ", " + Device(DeviceIndex, VerCol) + ", " + Device(DeviceIndex, FNCol) 'v1.6.0
                        ElseIf strModel = "Minato1890A" Then 'v1.6.0
                            If Len(Device(DeviceIndex, PNCol)) < 11 Then pnPad = StrDup(11 - Len(Device(DeviceIndex, PNCol)), " ")
                            If Len(Device(DeviceIndex, TypeCol)) < 6 Then typePad = StrDup(6 - Len(Device(DeviceIndex, TypeCol)), " ")
                            If Len(Device(DeviceIndex, PkgCol)) < 6 Then pkgPad = StrDup(6 - Len(Device(DeviceIndex, PkgCol)), " ")
                            If Len(Device(DeviceIndex, AdapCol)) < 13 Then adapPad = StrDup(13 - Len(Device(DeviceIndex, AdapCol)), " ") 'F22 may need more space during update
                            strThisModuleList = Device(DeviceIndex, PNCol) + pnPad + ", " + Device(DeviceIndex, TypeCol) + typePad + ", " + Device(DeviceIndex, PkgCol) + pkgPad + ", " + Device(DeviceIndex, AdapCol) + adapPad + ", " _
                            + Device(DeviceIndex, FPCol) + ", " + Device(DeviceIndex, VerCol)
                        ElseIf strModel = "PSX500/1000" Then 'v1.6.0p21
                            If Len(Device(DeviceIndex, PNCol)) < 14 Then pnPad = StrDup(14 - Len(Device(DeviceIndex, PNCol)), " ")
                            If Len(Device(DeviceIndex, PkgCol)) < 4 Then pkgPad = StrDup(4 - Len(Device(DeviceIndex, PkgCol)), " ")
                            If Len(Device(DeviceIndex, AdapCol)) < 13 Then adapPad = StrDup(13 - Len(Device(DeviceIndex, AdapCol)), " ")
                            If Len(Device(DeviceIndex, FPCol)) < 9 Then famPinPad = StrDup(9 - Len(Device(DeviceIndex, FPCol)), " ")
                            If Len(Device(DeviceIndex, VerCol)) < 4 Then verPad = StrDup(4 - Len(Device(DeviceIndex, VerCol)), " ")
                            strThisModuleList = Device(DeviceIndex, PNCol) + pnPad + ", " + Device(DeviceIndex, PkgCol) + pkgPad + ", " + Device(DeviceIndex, AdapCol) + adapPad + ", " _
                            + Device(DeviceIndex, FPCol) + famPinPad + ", " + Device(DeviceIndex, VerCol) + verPad + ", " + Device(DeviceIndex, FNCol)
                        Else
                            strThisModuleList = Device(DeviceIndex, PNCol) + ", " + Device(DeviceIndex, TypeCol) + ", " + Device(DeviceIndex, PkgCol) + ", " _
                            + Device(DeviceIndex, AdapCol) + ", " + Device(DeviceIndex, FPCol) + ", " + Device(DeviceIndex, VerCol) + ", " + Device(DeviceIndex, FNCol)
                        End If
                    End If
                    ' Index is set before the version limit is applied. If the limit then drops
                    ' that first row, Index still points at it, and the skip counted in
                    ' IndexVoffset keeps later positions mapped to the right rows.
                    If Index = 0 Then Index = DeviceIndex
                    Ver = Device(DeviceIndex, VerCol) 'ver is actually in next Idex, but data rises with release version chdckbox Check
                    If chkVer.Checked = True Then
                        ' A version limit that Val reads as 0 (blank or non-numeric, e.g. "abc")
                        ' ends the listing with only the items added so far, and the counts below
                        ' are not updated.
                        If Val(txtVer.Text) = 0 Then MsgBox("Version must be numeric only!", CriticalOKOnly) : Exit Sub
                        ' While the limit is on, a row with no version is dropped and is
                        ' counted in IndexVoffset.
                        If Device(DeviceIndex, VerCol) = "" Then IndexVoffset += 1 : Continue For ' skips to the next itteration
                        ' A leading non-digit, such as the V in "V5.1", is removed before
                        ' comparing.
                        If Not IsNumeric(Strings.Left(Ver, 1)) Then Ver = Strings.Right(Ver, Len(Ver) - 1)
                        ' Val reads only the leading number, so "5.1a" compares as 5.1. A row
                        ' skipped here counts in IndexVoffset, like a row skipped for a blank
                        ' version.
                        If Val(Ver) > Val(txtVer.Text) Then IndexVoffset += 1 : Continue For ' skips to the next itteration
                    End If
                    ' Placeholders become dashes: "#N/A" anywhere, and a field that is exactly 0
                    ' between two commas. A 0 in the last field has no comma after it and stays as
                    ' it is.
                    strThisModuleList = Replace(strThisModuleList, "#N/A", "-", 1, -1, vbBinaryCompare)
                    strThisModuleList = Replace(strThisModuleList, ", 0,", ", -,", 1, -1, vbBinaryCompare)
                    lstPartNumber.Items.Add(strThisModuleList)
                    ' Records, for each listed item, how many of this company's rows folding or the
                    ' version limit has skipped so far. btnOK adds it back to turn a list index into a
                    ' Device row.
                    indexVOffsetArray(lstPartNumber.Items.Count - 1) = IndexVoffset
                End If
                ' If this row is the device found before the list was cleared, it is selected as
                ' soon as it is added, and DevIndex is overwritten with its 1-based list position.
                If DeviceIndex = DevIndex AndAlso Device(DeviceIndex, MfgCol) = CStr(lstCompany.SelectedItem) Then DevIndex = lstPartNumber.Items.Count : lstPartNumber.SelectedIndex = lstPartNumber.Items.Count - 1
            Else
                ' Module mode: rows of any company whose adapter column contains the module text,
                ' ignoring case. Example: "adp" matches "ADP-1". Each item starts with the company
                ' and then the P/N, which btnOK_Click relies on.
                If UCase(txtModule.Text) <> "" AndAlso InStr(UCase(Device(DeviceIndex, AdapCol)), UCase(txtModule.Text)) <> 0 Then
                    strThisModuleList = Device(DeviceIndex, MfgCol) + ", " + Device(DeviceIndex, PNCol) + ", " _
                    + Device(DeviceIndex, PkgCol) + ", " + Device(DeviceIndex, AdapCol) + ", " + Device(DeviceIndex, FPCol) + ", " + Device(DeviceIndex, VerCol)
                    ' For these two models the Type field is added after the P/N.
                    If strModel = "LogicPak" Or strModel = "Model 60" Then strThisModuleList = Device(DeviceIndex, MfgCol) + ", " + Device(DeviceIndex, PNCol) + ", " _
                    + Device(DeviceIndex, TypeCol) + ", " + Device(DeviceIndex, PkgCol) + ", " + Device(DeviceIndex, AdapCol) + ", " + Device(DeviceIndex, FPCol) + ", " + Device(DeviceIndex, VerCol)
                    ' Index is the first matching row. Example: the first match is row 40 and the
                    ' third match is row 57 at position 2, so the offset is 57 - 40 - 2 = 15, and
                    ' the sum 15 + 2 + 40 gives back 57.
                    If Index = 0 Then Index = DeviceIndex
                    strThisModuleList = Replace(strThisModuleList, "#N/A", "-", 1, -1, vbBinaryCompare)
                    strThisModuleList = Replace(strThisModuleList, ", 0,", ", -,", 1, -1, vbBinaryCompare)
                    lstPartNumber.Items.Add(strThisModuleList)
                    ' Records the gap between this item's row and Index plus its list position.
                    indexVOffsetArray(lstPartNumber.Items.Count - 1) = DeviceIndex - Index - (lstPartNumber.Items.Count - 1)
                End If
                ' In module mode the earlier device is reselected by its row number alone, without
                ' the company check used in company mode.
                If DeviceIndex = DevIndex Then lstPartNumber.SelectedIndex = lstPartNumber.Items.Count - 1
            End If
        Next
        ' The company count label changes only for a company listing. The quantity box changes in
        ' both modes, and btnCopyPNs_Click copies it.
        If txtModule.Text = "" Then
            lblQtySelCosICs.Text = CStr(lstPartNumber.Items.Count)
            txtModQty.Text = CStr(lstPartNumber.Items.Count)
        Else
            txtModQty.Text = CStr(lstPartNumber.Items.Count)
        End If
        ' The Fam/Pin search needs a selected item and stays off for UniFamily models.
        If lstPartNumber.SelectedItem Is Nothing Or bUniFamily Then
            btnShowOthers.Enabled = False
        Else
            btnShowOthers.Enabled = True
        End If
        lstPartNumber.Focus()   'v1.6.0p21
    End Sub

    ''' <summary>
    ''' Items starting with "~" cannot be selected, so the selection is cleared at once. Any
    ''' selection change also empties the Fam/Pin results list.
    ''' </summary>
    Private Sub lstPartNumber_SelectedIndexChanged(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) Handles lstPartNumber.SelectedIndexChanged
        Dim FOffset As Integer
        txtDevNote.Visible = False
        If Mid(lstPartNumber.SelectedItem, 1, 1) = "~" Then
            lstPartNumber.SelectedItem = Nothing
            Exit Sub
        End If
        FOffset = lstPartNumber.SelectedIndex + Index 'Offset value
        btnShowOthers.Enabled = True
        If bUniFamily Then btnShowOthers.Enabled = False
        lstOthers.Items.Clear()

    End Sub

    ''' <summary>
    ''' Splits a footnote field into separate tags, looks each one up in strFootnoteFile and shows
    ''' the collected text in frmDeviceNotes. The file is read as a title line followed by blocks;
    ''' each block starts with a marker line containing "|-F" and runs to the next marker.
    ''' </summary>
    Public Sub FootnoteFind(ByVal strFootnote As String)
        Dim TextLine As String
        Dim strTag, strAccumText, strMsg As String
        Dim ReadfileStream As StreamReader
        Dim strFNFilePath As String = ""
        Dim ValueLen As Integer
        Dim i, j As Integer
        Dim intOccuranceCNT As Integer = 0
        Dim tempString As String = ""
        Dim pos1 As Integer
        Dim FNs() As String
        Dim bFNFound As Boolean

        frmDeviceNotes.txtNotes.Text = ""
        strFNFilePath = strFootnoteFile ' defined in Function GetProgTest
        ' The tag count comes from commas, or from dashes if there is no comma, or from semicolons
        ' if there is neither. Example: "F1-F3" has no comma, so the dash splits it into 2.
        intOccuranceCNT = strFootnote.Split(",").Length
        If intOccuranceCNT = 1 Then intOccuranceCNT = strFootnote.Split("-").Length
        If intOccuranceCNT = 1 Then intOccuranceCNT = strFootnote.Split(";").Length
        If Not My.Computer.FileSystem.FileExists(strFNFilePath) Then
            Beep2()
            MsgBox("Footnote defintion file not found!", CriticalOKOnly, "Get Footnote Definition File")
            Exit Sub
        End If
        ' FNs is used from index 1; slot 0 stays empty.
        ReDim FNs(intOccuranceCNT)
        If intOccuranceCNT = 1 Then
            FNs(1) = strFootnote
        Else
            ' Each pass cuts at the first comma, or at the first dash when no comma is left, and
            ' keeps the remainder. Example: "F1-F3" gives FNs(1) = "F1" and FNs(2) = "F3";
            ' "F1,F2-F3" counts 2 by comma and gives "F1" and "F2-F3".
            For i = 1 To intOccuranceCNT - 1
                pos1 = InStr(strFootnote, ",") 'i.e.: FN,F21
                If pos1 = 0 Then pos1 = InStr(strFootnote, "-")  'i.e.: FN,F1-F3
                FNs(i) = Strings.Left(strFootnote, pos1 - 1)
                strFootnote = Mid(strFootnote, pos1 + 1, Len(strFootnote) - pos1)
            Next i
            FNs(intOccuranceCNT) = strFootnote
        End If
        Try
            ' Opening can still fail after the existence check; the lookup then ends with a
            ' message.
            ReadfileStream = My.Computer.FileSystem.OpenTextFileReader(strFNFilePath)
        Catch ex As System.Exception
            MessageBox.Show(strFootnote + " footnote not find the error definition file: PSX-FN.STR." + ControlChars.NewLine _
            + "Will abort.")
            Exit Sub
        End Try

        strAccumText = ""
        ' The file's first line heads the notes window.
        TextLine = ReadfileStream.ReadLine
        frmDeviceNotes.txtNotes.Text = TextLine + ControlChars.NewLine
        For j = 1 To intOccuranceCNT
            If j > 1 Then strAccumText += ControlChars.NewLine
            strAccumText += ControlChars.NewLine + "Footnote (" + CStr(j) + " of " + CStr(intOccuranceCNT) + "): " + FNs(j)
            bFNFound = False
            Do While Not ReadfileStream.EndOfStream
                TextLine = ReadfileStream.ReadLine
                ' A marker line's text from the fourth character on is taken as the tag, so the
                ' first three characters are ignored. The tag must equal the wanted footnote
                ' exactly, case included.
                If TextLine.Contains("|-F") Then
                    ValueLen = Len(TextLine)
                    strTag = Mid(TextLine, 4, ValueLen - 3)
                    If strTag = FNs(j) Then
                        ' Collects the block's lines up to the next marker or the end of the file.
                        ' Blank lines are dropped, and a line ending in a period is followed by an
                        ' empty line.
                        Do
                            TextLine = ReadfileStream.ReadLine
                            If TextLine.Contains("|-F") Then Exit Do
                            If Not TextLine = "" Then strAccumText = strAccumText + ControlChars.NewLine + TextLine
                            If Strings.Right(TextLine, 1) = "." Then strAccumText += ControlChars.NewLine
                        Loop Until TextLine.Contains("|-F") Or ReadfileStream.EndOfStream
                        bFNFound = True
                        Exit Do
                    End If
                End If
                TextLine = ""
            Loop
            ' The "Footnote unknown" prefix goes at the front of the whole accumulated text, not
            ' next to the missing tag.
            If Not bFNFound Then strAccumText = "Footnote unknown: " + strAccumText
            ' Rewinds for the next tag. Resetting the position alone would leave the reader
            ' returning buffered text, so DiscardBufferedData is needed as well. The title line is
            ' then scanned again as an ordinary line.
            ReadfileStream.BaseStream.Position = 0
            ReadfileStream.DiscardBufferedData()
        Next
        ReadfileStream.Close()

        frmDeviceNotes.txtNotes.AppendText(strAccumText)
        frmDeviceNotes.Show()
        Beep2()
        strAccumText = ""
    End Sub

    ''' <summary>
    ''' Turns the selected list item into a Device row, copies that row's fields into frmMainMenu's
    ''' text boxes using per-model rules, optionally looks up footnotes, then sets DeviceChanged and
    ''' closes the form. Nothing is copied unless both a company and a device are selected.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim strFootnote As String = ""
        Dim strFNExist As Boolean
        Dim position, moduleSelPosition, strStringLen, tgtDevOnList, tgtDevNotInFile As Integer
        Dim strModuleSel, strMfgSelDevFile As String

        DeviceChanged = False 'for flagging change to checksum if changed.
        If lstCompany.SelectedItem Is Nothing Then
            Beep2()
            MsgBox("Company and device not selected!", CriticalOKOnly, "Select Device")
        ElseIf lstPartNumber.SelectedItem Is Nothing Then
            Beep2()
            MsgBox("Device not selected!", CriticalOKOnly, "Select Device")
        Else
            ' Items starting with "~" are not selectable devices.
            If Mid(lstPartNumber.SelectedItem, 1, 1) = "~" Then Exit Sub
            Stag3000Changed2Logic = False 'v1.6.0p25
            ' Logic and LogicAs both switch the main menu to logic mode. For one model, a flag
            ' records the switch from non-logic to logic.
            If rbtlogic.Checked Or rbtLogicAs.Checked Then 'v1.6.0a added LogicAS
                If LogicDevice = False And strModel = "Stag3000" Then Stag3000Changed2Logic = True 'v1.6.0b34
                LogicDevice = True  'v1.4.0b13
                frmMainMenu.btnViewRAM.Text = "View Fuse" + ControlChars.NewLine + "Map"
                frmMainMenu.rb256.Visible = False
                frmMainMenu.rb512.Visible = False
            Else
                LogicDevice = False
                frmMainMenu.btnViewRAM.Text = "View/Edit" + ControlChars.NewLine + "RAM"
                frmMainMenu.rb256.Visible = True
                frmMainMenu.rb512.Visible = True
            End If
            moduleSelPosition = 0
            position = 0
            ' In module mode the item starts with the company and then the P/N, so both are cut
            ' out and searched for. Example: "MfgX, 27C64, ..." gives "MfgX" up to the first
            ' comma, and "27C64" from two past that comma up to the next one. If no row matches,
            ' tgtDevOnList stays 0.
            If txtModule.Text <> "" And bDevListedByMdl Then  'fix in v1.6.0c for similar mfg/pt selction.
                For SorcIndex As Integer = 2 To FileLength
                    moduleSelPosition = InStr(lstPartNumber.SelectedItem, ",")
                    strModuleSel = Mid(lstPartNumber.SelectedItem, 1, moduleSelPosition - 1)
                    position = InStr(Mid(lstPartNumber.SelectedItem, moduleSelPosition + 2, Len(lstPartNumber.SelectedItem) - moduleSelPosition + 2), ",")
                    strMfgSelDevFile = Mid(lstPartNumber.SelectedItem, moduleSelPosition + 2, position - 1)
                    If Device(SorcIndex, 2) = strModuleSel And Device(SorcIndex, 4) = strMfgSelDevFile Then 'v1.6.0c
                        tgtDevOnList = SorcIndex
                        Exit For
                    End If
                Next SorcIndex
            Else
                ' Maps the list position back to a Device row: the first row listed for this
                ' company, plus the position, plus the rows folding or the version limit skipped
                ' before this item. Example: Index 40, third item (index 2), one row skipped before
                ' it, gives row 43. This relies on each company's rows being contiguous in the file.
                tgtDevOnList = indexVOffsetArray(lstPartNumber.SelectedIndex) + lstPartNumber.SelectedIndex + Index
            End If
            ' Rows whose package field starts with "*" are refused.
            If Mid(Device(tgtDevOnList, PkgCol), 1, 1) = "*" Then 'v1.6.0 'v1.6.0p21 'Adjusted in v1.6.0p30
                Beep2()
                MsgBox("Can not select this device.", CriticalOKOnly, "Select Device")
                Exit Sub
            End If
            frmMainMenu.txtCompany.Text = Device(tgtDevOnList, MfgCol)


            frmMainMenu.txtPartNumber.Text = Device(tgtDevOnList, PNCol)
            frmMainMenu.txtPackage.Text = Device(tgtDevOnList, PkgCol)
            ' For these two models the package box shows the Type and the package together.
            If strModel = "LogicPak" Or strModel = "Model 60" Then frmMainMenu.txtPackage.Text = Device(tgtDevOnList, TypeCol) + ", " + Device(tgtDevOnList, PkgCol) 'v1.6.0
            frmMainMenu.txtFam_Pin.Text = Device(tgtDevOnList, FPCol)
            frmMainMenu.txtVer.Text = Device(tgtDevOnList, VerCol)
            ' These models keep pins in PinCol, shown in the Fam/Pin box, and footnotes in FNCol,
            ' where "" or "0" means none. Dashes between footnotes become commas, e.g. "F1-F3"
            ' shows as "F1,F3".
            If bUniFamily = True Or InStr(strModel, "PSX") <> 0 Then
                frmMainMenu.txtFam_Pin.Text = Device(tgtDevOnList, PinCol)
                'v1.6.0p30 changed below text check for blanks. Text could already be ""
                If Device(tgtDevOnList, FNCol) <> "" And Device(tgtDevOnList, FNCol) <> "0" Then
                    frmMainMenu.txtRAMCS2.Text = Device(tgtDevOnList, FNCol)
                    If Device(tgtDevOnList, FNCol) = "" Then
                        frmMainMenu.txtRAMCS2.Text = ""
                    Else
                        frmMainMenu.txtRAMCS2.Text = frmMainMenu.txtRAMCS2.Text.Replace("-", ",")
                        frmMainMenu.btnChkSum2.Enabled = True
                    End If
                Else
                    frmMainMenu.txtRAMCS2.Text = ""
                End If
            End If
            If strModel = "Stag3000" Then 'v1.6.0b34
                frmMainMenu.txtPackage.Text = Device(tgtDevOnList, 5) 'SMI-8
                If LogicDevice Then frmMainMenu.txtPackage.Text = "Logic" 'v1.6.0b34a
                frmMainMenu.txtVer.Text = "(not specified)"
            End If 'v1.6.0b34
            If strModel = "Digelec804-5" Then frmMainMenu.txtVer.Text = Device(tgtDevOnList, VerCol) + "/" + Device(tgtDevOnList, 11)
            'v1.6.0b24 moved above footnote check
            If chkShowDevNotes.Checked = True Then ' display device note file.
                ' strFootnote stays empty unless the notes box is checked, so otherwise no lookup
                ' happens.
                strDeviceFootnote = ""
                strFootnote = Device(tgtDevOnList, FNCol)
                frmDeviceNotes.Close()
            End If
            ' strFNExist true means skip the lookup: a footnote of "A" or "C" (except on one
            ' model), or an empty or "0" footnote on UniFamily models. One model never skips. The
            ' lookup runs when the footnote is not empty and strFNExist is false, and " Notes:"
            ' plus the footnote is appended to the version box.
            strFNExist = (strFootnote = "A" Or strFootnote = "C") And strModel <> "PSX500/1000"
            If (strFootnote = "" Or strFootnote = "0") And bUniFamily Then strFNExist = True 'ensures value is not set empty below
            If strModel = "Series 22" Then strFNExist = False
            If strFootnote <> "" And strFNExist = False Then
                strDeviceFootnote = " Notes:" + strFootnote
                FootnoteFind(strFootnote)
                frmMainMenu.txtVer.Text = frmMainMenu.txtVer.Text + strDeviceFootnote 'v1.4.0b17h
            End If

            ' Adapter box per model. One model shows only whether its P/N ends in "(*)". UniFamily
            ' shows the pin column, or "(none)" when Fam/Pin is blank. One model appends "(none)"
            ' after a trailing ";". One model puts the footnote column in the adapter box and the
            ' adapter column in the version box. Others show the adapter or "(none)".
            If strModel = "Stag3000" Then
                If Strings.Right(Device(tgtDevOnList, 4), 3) = "(*)" Then
                    frmMainMenu.txtAdapter.Text = "Adapter Reqd!"
                Else
                    frmMainMenu.txtAdapter.Text = "(none)"
                End If
            ElseIf bUniFamily Then  'v1.6.0p21
                If Device(tgtDevOnList, FPCol) = "" Then
                    frmMainMenu.txtAdapter.Text = "(none)"
                Else
                    frmMainMenu.txtAdapter.Text = Device(tgtDevOnList, PinCol)
                End If
            ElseIf strModel = "Series 22" Then 'v1.6.0 test
                position = InStr(Device(tgtDevOnList, AdapCol), ";") 'v1.6.0 avoids cropped value when "(none)" at end of string
                frmMainMenu.txtAdapter.Text = Device(tgtDevOnList, AdapCol)
                ' Example: "Opt;" has length 4 with its semicolon at 4, so it becomes
                ' "Opt;(none)". Text without a semicolon gives position 0 and is left alone unless
                ' it is empty.
                If Len(Device(tgtDevOnList, AdapCol)) = position Then frmMainMenu.txtAdapter.Text += "(none)"
            ElseIf InStr(strModel, "XPRO1") <> 0 Then
                frmMainMenu.txtAdapter.Text = Device(tgtDevOnList, FNCol)
                frmMainMenu.txtVer.Text = Device(tgtDevOnList, AdapCol)
            Else
                If Device(tgtDevOnList, AdapCol) <> "" Then
                    frmMainMenu.txtAdapter.Text = Device(tgtDevOnList, AdapCol)
                Else
                    frmMainMenu.txtAdapter.Text = "(none)"
                End If
            End If
            ' This overrides the adapter branch above, so UniFamily models end with "-" in the
            ' adapter box.
            If bUniFamily = True Then frmMainMenu.txtFam_Pin.Text = Device(tgtDevOnList, PinCol) : frmMainMenu.txtAdapter.Text = "-" 'v1.6.0p12.  Again 'v1.6.0p21
            frmMainMenu.txtWordSize.Text = ""
            frmMainMenu.txtBlockSize.Text = ""
            ' Fields 10 and 11 fill the word size and block size boxes for these models.
            If strModel = "Minato1866" Or strModel = "Minato1890A" Then frmMainMenu.txtWordSize.Text = Device(tgtDevOnList, 10) : frmMainMenu.txtBlockSize.Text = Device(tgtDevOnList, 11) 'v1.6.0j
            ' Column 6 holds a size such as "2K x 8". The word size is the text after the last
            ' space, shown as "8 /". The number before the first K (InStr returns the first one)
            ' is multiplied by 1024, so 2 * 1024 = 2048, shown in hex as "800". Without a K, "512
            ' x 8" gives 512, shown as "200".
            If InStr(strModel, "XPRO1") <> 0 Then
                Dim tempstring As String = Device(tgtDevOnList, 6)
                Dim firstSpacePos As Integer = InStr(tempstring, " ")
                Dim LastSpacePos As Integer = InStrRev(tempstring, " ")
                Dim LastKPos As Integer = InStr(tempstring, "K")
                frmMainMenu.txtWordSize.Text = Mid(tempstring, LastSpacePos + 1, Len(tempstring) - LastSpacePos) & " /"
                Dim NumBlocks As Integer
                If LastKPos = 0 Then
                    NumBlocks = CInt(Mid(tempstring, 1, firstSpacePos - 1))
                Else
                    NumBlocks = CInt(Mid(tempstring, 1, LastKPos - 1)) * 1024
                End If
                frmMainMenu.txtBlockSize.Text = Hex(NumBlocks)
            End If
            DeviceChanged = True 'Fix in v1.4.0b19o Was set to false in sub start. used in mainmenu.btnchksum click sub. Mainmenu.
            Beep2()
            Me.Close()
        End If
    End Sub
    'Fix in v1.4.0b19a
    Private Sub lstOthers_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstOthers.KeyDown
        ' Ctrl+C copies the selected Fam/Pin results, one per line. Nothing is put on the
        ' clipboard when none is selected.
        If e.Control AndAlso e.KeyCode = Keys.C Then
            Dim sb As New StringBuilder
            For Each item As Object In lstOthers.SelectedItems
                sb.AppendLine(item.ToString())
            Next

            If sb.Length > 0 Then
                Clipboard.SetText(sb.ToString())
            End If
        End If
    End Sub
    'Shows all devices with same Fam/Pin and Pkg code
    Private Sub btnShowOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowOthers.Click
        ' Cuts the Fam/Pin field out of the selected item's text and lists every Device row from
        ' row 2 whose FPCol equals it. Each step sets positionIndex to the comma position plus 2,
        ' which skips the comma and the space after it, and keeps the text from there. How many
        ' fields come before Fam/Pin depends on the model's layout.
        Dim txtFPSelDev As String
        Dim strPN, strMfg, strMod, strpkg, strFP, strVer As String
        Dim strAdapt As String
        Dim positionIndex As Integer

        If lstPartNumber.SelectedItem Is Nothing Then
            Exit Sub
        Else
            txtFPSelDev = lstPartNumber.SelectedItem
            ' Three steps drop the first three fields.
            positionIndex = InStr(txtFPSelDev, ",") + 2
            txtFPSelDev = Mid(txtFPSelDev, positionIndex, Len(txtFPSelDev) - positionIndex + 1)
            positionIndex = InStr(txtFPSelDev, ",") + 2
            txtFPSelDev = Mid(txtFPSelDev, positionIndex, Len(txtFPSelDev) - positionIndex + 1)
            positionIndex = InStr(txtFPSelDev, ",") + 2
            txtFPSelDev = Mid(txtFPSelDev, positionIndex, Len(txtFPSelDev) - positionIndex + 1)
            positionIndex = InStr(txtFPSelDev, ",") + 2
            ' PSX500/1000, XPRO1 and Digelec804-5 items have no Type field, so F/P is already first
            ' after three steps. Subtracting 2 makes positionIndex the comma's own position.
            If strModel = "PSX500/1000" Or InStr(strModel, "XPRO1") <> 0 Or (strModel = "Digelec804-5" And Not bDevListedByMdl) Then positionIndex -= 2 'v1.6.0p21  v1.6.0
            ' Layouts with a Type field have one more field, the adapter, before Fam/Pin. Example:
            ' after three steps "ADP-1      , 123     , 5.1" becomes "123     , 5.1", and the text
            ' before its comma trims to "123".
            If strModel <> "Stag3000" And strModel <> "PSX500/1000" And InStr(strModel, "XPRO1") = 0 And Not (strModel = "Digelec804-5" And Not bDevListedByMdl) Then
                txtFPSelDev = Mid(txtFPSelDev, positionIndex, Len(txtFPSelDev) - positionIndex + 1)
                positionIndex = InStr(txtFPSelDev, ",")
            End If

            ' For one model Fam/Pin is the last field, so the remaining text is used whole.
            If strModel <> "Stag3000" Then
                txtFPSelDev = Trim(Mid(txtFPSelDev, 1, positionIndex - 1))
            Else
                txtFPSelDev = Trim(txtFPSelDev)
            End If
            txtFPQty.Text = ""
            lstOthers.Items.Clear()
            ' Scans rows 2 to FileLength of every company, using the column numbers from the last
            ' listing.
            For OthIndex As Integer = 2 To FileLength
                If Device(OthIndex, FPCol) = txtFPSelDev Then
                    ' Math.Max keeps Space from getting a negative count when a field is longer
                    ' than its width. The P/N uses an If for the same purpose.
                    strMfg = Device(OthIndex, 2) + Space(Math.Max(0, 15 - Len(Device(OthIndex, 2)))) + ", "
                    If Len(Device(OthIndex, PNCol)) < 10 Then
                        strPN = Device(OthIndex, PNCol) + Space(10 - Len(Device(OthIndex, PNCol))) + ", "
                    Else
                        strPN = Device(OthIndex, PNCol) + ", "
                    End If
                    strpkg = Device(OthIndex, PkgCol) + Space(Math.Max(0, 6 - Len(Device(OthIndex, PkgCol)))) + ", "
                    strAdapt = Device(OthIndex, AdapCol) + Space(Math.Max(0, 15 - Len(Device(OthIndex, AdapCol)))) + ", " 'v1.6.0p23a adjusted for XP-1 (ADP = 17 char)
                    strFP = Device(OthIndex, FPCol) + Space(Math.Max(0, 8 - Len(Device(OthIndex, FPCol)))) + ", "
                    strVer = Device(OthIndex, VerCol) + Space(Math.Max(0, 6 - Len(Device(OthIndex, VerCol)))) + ", "
                    ' Field 10 is appended unpadded as the last column.
                    lstOthers.Items.Add(strMfg + strPN + strpkg + strAdapt + strFP + strVer + Device(OthIndex, 10))
                End If
            Next
            txtFPQty.Text = CStr(lstOthers.Items.Count)
        End If
    End Sub
    Private Sub lstPartNumber_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPartNumber.DoubleClick
        ' A double-click acts as OK, but not while the module box holds text.
        If (txtModule.Text) <> "" Then Exit Sub 'v1.6.0p30 prevents ignoring of previous module text when user clicks on another mfg.
        btnOK_Click(Nothing, Nothing)
    End Sub

    Private Sub txtModule_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtModule.DoubleClick
        'OK Click sets module to jump to on lstPartNumber.SelectedIndexChanged to blank
        bDevListedByMdl = True
        lstCompany_SelectedIndexChanged_1(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Fills the module box with the selected device's adapter text, ready for a double-click to
    ''' list by module. For one model the first four characters are dropped, e.g. "Opt;ADP-2"
    ''' becomes "ADP-2"; text shorter than five characters clears the box.
    ''' </summary>
    Private Sub txtModule_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtModule.Click
        Dim positionIndex As String
        If lstPartNumber.SelectedItem Is Nothing Then
            Exit Sub
        Else
            ' The row is taken as list position plus Index plus the offset recorded for the item.
            positionIndex = indexVOffsetArray(lstPartNumber.SelectedIndex) + lstPartNumber.SelectedIndex + Index
            txtModule.Text = Device(positionIndex, AdapCol)
            If strModel = "Series 22" Then
                If Len(txtModule.Text) < 5 Then
                    txtModule.Text = ""
                    Exit Sub
                Else
                    txtModule.Text = Mid(txtModule.Text, 5, Len(txtModule.Text) - 4)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the company listing, then reselects the item that was selected before module mode
    ''' when that position still fits in the new list.
    ''' </summary>
    Private Sub btnClrTxtModule_Click(ByVal ref As System.Object, ByVal e As System.EventArgs) Handles btnClrTxtModule.Click
        txtModule.Text = ""
        bDevListedByMdl = False 'v1.6.0
        lstCompany_SelectedIndexChanged_1(btnClrTxtModule, Nothing)
        If intPrev_lstPartNumnberIndex < lstPartNumber.Items.Count Then lstPartNumber.SelectedIndex = intPrev_lstPartNumnberIndex
    End Sub

    Private Sub txtURL_ICLogo_DoubleClick(sender As Object, e As System.EventArgs) Handles txtURL_ICLogo.DoubleClick
        ' Opens the box's text through the shell with Process.Start. A failure is shown in a
        ' message, and Finally resets the cursor either way.
        Dim URL As String = txtURL_ICLogo.Text
        Me.Cursor = Cursors.WaitCursor
        Try
            Process.Start(URL)
        Catch ex As Exception
            MsgBox("Cannot open: " & URL & ControlChars.NewLine & ex.Message, CriticalOKOnly, "Open Link")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    'Fix in  v1.4.0b13
    Private Sub btnFindDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindDev.Click
        ' Passes the selected P/N (the text before the first comma) and the current type to
        ' frmFindDevice. The main menu's find handler then runs even when nothing is selected.
        ' LogicAs maps to the logic button there.
        Dim position As Integer
        Dim ICPN As String
        If Not lstPartNumber.SelectedItem Is Nothing Then
            position = InStr(lstPartNumber.SelectedItem, ",")
            ICPN = Mid(lstPartNumber.SelectedItem, 1, position - 1)
            frmFindDevice.txtICPN.Text = ICPN
            If rbtlogic.Checked Then frmFindDevice.rbtlogic.Checked = True
            If rbtMemory.Checked Then frmFindDevice.rbtMemory.Checked = True
            If rbtMicro.Checked Then frmFindDevice.rbtMicro.Checked = True
            If rbtLogicAs.Checked Then frmFindDevice.rbtlogic.Checked = True 'v1.6.0a
        End If
        frmMainMenu.btnFindDevice_Click(Nothing, Nothing)
    End Sub

    Private Sub btnCopyPNs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyPNs.Click ' 1.6.0

        ' Copies a heading (the company, or the module text in module mode) with the quantity,
        ' then every listed item. Commas become tabs so the text pastes into spreadsheet columns;
        ' padding spaces stay inside the cells.
        Dim lines As String = "" 'v1.6.0c
        If bDevListedByMdl = False Then
            lines = lstCompany.SelectedItem
        Else
            lines = txtModule.Text 'For v1.6.0p27
        End If
        lines += ControlChars.Tab + "Qty = " + txtModQty.Text + ControlChars.NewLine
        Dim sb As StringBuilder = New StringBuilder()
        sb.Append(lines + ControlChars.NewLine)
        For i As Integer = 0 To lstPartNumber.Items.Count - 1
            sb.Append(lstPartNumber.Items(i))
            sb.Append(ControlChars.NewLine)
        Next
        sb.Replace(",", ControlChars.Tab)
        My.Computer.Clipboard.SetText(sb.ToString)
        Beep2()
    End Sub

    Private Sub btnCopyBelow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyBelow.Click ' 1.6.0
        ' Same as btnCopyPNs_Click for the Fam/Pin results; does nothing when that list is empty.
        Dim lines As String = ""
        If lstOthers.Items.Count = 0 Then Exit Sub
        lines = "Same F/P" + ControlChars.Tab + "Qty = " + txtFPQty.Text + ControlChars.NewLine
        Dim sb As StringBuilder = New StringBuilder()
        sb.Append(lines + ControlChars.NewLine)
        For i As Integer = 0 To lstOthers.Items.Count - 1
            sb.Append(lstOthers.Items(i))
            sb.Append(ControlChars.NewLine)
        Next
        sb.Replace(",", ControlChars.Tab)
        My.Computer.Clipboard.SetText(sb.ToString)
        Beep2()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click ' 1.6.0
        ' Shows a fixed information message.
        MsgBox("Signetics Corporation, founded in 1961, bought " + ControlChars.NewLine _
               + "by Philips Semiconductor in 1975, which was " + ControlChars.NewLine _
               + "spun off as NXP Semiconductor in 2006.", InfoOKOnly, "Company History")
    End Sub

    Private Sub btnType_Click(sender As Object, e As EventArgs) Handles btnType.Click
        Dim Lines() As String
        Dim j, i, k As Integer
        Dim TypeDevice(,) As String
        Dim TypeFileLength As Integer
        Dim FilenameEndString As String
        Dim startTime As DateTime
        Dim endTime As DateTime
        Dim totalTime As DateTime
        Dim sOutPut, strMfr, strPN, strVal As String
        Dim btkMfg As String
        Dim PNfamPinColumn As Integer
        Dim PN_Index1, PN_Index2, PN_Index3 As Integer
        Dim R As Integer
        Dim elapsed_time_double As Double

        ' Builds a device-type list for the current type file from the connected programmer. Each
        ' kept row's P/N and value are sent, the reply is read, and the manufacturer, P/N, value
        ' and result go to a CSV. It needs a connection and a UniFamily model.
        If bConnectionEstablished = False Then
            MsgBox("Connection to programmer must be established", CriticalOKOnly, "NO CONNECTION")
            Exit Sub
        End If
        If bUniFamily = False Then
            MsgBox("Must be a UniFamily Model", CriticalOKOnly, "Wrong Programmer Type")
            Exit Sub
        End If
        btkMfg = "U" 'Set to U for Unisite.
        btn = sender
        FilenameEndString = ""
        If frmSerMon.IsHandleCreated Then
            frmSerMon.WindowState = FormWindowState.Normal
            frmSerMon.BringToFront()
        Else
            frmSerMon.Show()
        End If

        ' The radio buttons choose the source file and the default output name. If none is
        ' checked, DevFileName keeps its earlier value and the output name stays empty.
        If rbtlogic.Checked Then
            DevFileName = "UniFamily-Dash-Logic.csv"
            FilenameEndString = strModel & "Logic.csv"
        ElseIf rbtMemory.Checked Then
            DevFileName = "UniFamily-Dash-Mem.csv"
            FilenameEndString = strModel & "Mem.csv"
        ElseIf rbtMicro.Checked Then
            DevFileName = "UniFamily-Dash-Micro.csv"
            FilenameEndString = strModel & "Micro.csv"
        ElseIf rbtLogicAs.Checked Then 'v1.6.0a
            DevFileName = "UniFamily-Dash-LogicAs.csv"
            FilenameEndString = strModel & "LogicAs.csv"
        End If

        ' The dialog supplies only the folder. The output is written under the default name in
        ' that folder, whatever name is typed.
        Using MySaveFileDialog As New SaveFileDialog
            MySaveFileDialog.FileName = FilenameEndString
            If MySaveFileDialog.ShowDialog() = DialogResult.OK Then
                strFileName = MySaveFileDialog.FileName
                strPath = IO.Path.GetDirectoryName(MySaveFileDialog.FileName)
                If Not Strings.Right(strPath, 1) = "\" Then strPath += "\"
                strExtension = IO.Path.GetExtension(MySaveFileDialog.FileName)
                strNameOnly = IO.Path.GetFileNameWithoutExtension(MySaveFileDialog.FileName)
                frmMainMenu.txtDataFile.Text = strFileName
            Else
                strFileStatus = "Cancel"
                Exit Sub
            End If
        End Using
        Dim strFilePathName As String = strPath + FilenameEndString
        Lines = IO.File.ReadAllLines(DevFileName)
        TypeFileLength = Lines.Length()
        ReDim TypeDevice(TypeFileLength, 13)
        startTime = New DateTime
        endTime = New DateTime
        totalTime = New DateTime
        startTime = DateAndTime.Now

        Try '.NET update v1.1
            Dim ThisFileLine As String
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(DevFileName)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                MyReader.HasFieldsEnclosedInQuotes = True
                Dim currentRow As String()
                i = 1
                k = 1
                ' The header line is dropped. Data starts at row 1, column 1, with the same
                ' per-model bit filter on column 12 as PopulateCompanies.
                If bUniFamily Then currentRow = MyReader.ReadFields()

                Do
                    Try
                        currentRow = MyReader.ReadFields()
                        For Each currentField As String In currentRow
                            TypeDevice(i, k) = currentField
                            k += 1
                        Next
                        If strModel = "UniSite" Then
                            ThisFileLine = (CLng("&H" & TypeDevice(i, 12)) And 8)
                            If ThisFileLine = "8" Then i += 1
                        ElseIf strModel = "2900" Then
                            ThisFileLine = (CLng("&H" & TypeDevice(i, 12)) And 1)
                            If ThisFileLine = "1" Then i += 1
                        ElseIf strModel = "3900" Then
                            ThisFileLine = (CLng("&H" & TypeDevice(i, 12)) And 2)
                            If ThisFileLine = "2" Then i += 1
                        ElseIf strModel = "AutoSite" Then
                            ThisFileLine = (CLng("&H" & TypeDevice(i, 12)) And 4)
                            If ThisFileLine = "4" Then i += 1
                        Else
                            i += 1
                        End If
                        k = 1
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        Beep2()
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                Loop While Not MyReader.EndOfData
            End Using
        Catch ex As Exception
            Beep2()
            MsgBox("Error reading IC part numbers File at Line: " & CStr(i) & ControlChars.NewLine _
                   & "Prior line: " & TypeDevice(i - 1, 1) & " " & TypeDevice(i - 1, 4) & ControlChars.NewLine _
                   & DevFileName & ControlChars.NewLine + ControlChars.NewLine _
                   & "Will abort!")
            Exit Sub
        End Try

        ' i is one past the last kept row, so PNfamPinColumn is the number of kept rows, and
        ' TypeList gets one spare row.
        PNfamPinColumn = i - 1
        PN_Index2 = 2 'Column for IC PN
        PN_Index3 = 4 'Column sent with command 34
        PN_Index1 = 1 'Column for manufacturer
        Dim TypeList(PNfamPinColumn, 4) As String
        R = 0

        For i = 1 To PNfamPinColumn
            strMfr = TypeDevice(i, PN_Index1)
            strPN = TypeDevice(i, PN_Index2)
            strVal = TypeDevice(i, PN_Index3)
            frmSerMon.rtbSend.Text = CStr(i) + " of " + CStr(PNfamPinColumn) + " P/N's"
            ' Each device takes two sends: the P/N with "33]", then the column 4 value with "34]".
            ' strCmdStatus, checked after the second send, decides the result text.
            Call frmMainMenu.Send_CommPort(strPN + "33]", "Short")
            Call frmMainMenu.Send_CommPort(strVal + "34]", "Short")
            ' A "Fail" status ends the run without writing a file. "F30" and "F8E" record an error
            ' text and the loop goes on.
            If strCmdStatus = "Fail" Then Exit Sub 'v1.4.0sm
            If strCmdStatus = "F30" Then 'v1.4.0sn if no DIP file exists.
                sOutPut = "Bad Algo"
                frmSerMon.rtbSend.Text = sOutPut + ControlChars.NewLine + frmSerMon.rtbReceive.Text
                frmSerMon.rtbReceive.Text = "**" + ControlChars.NewLine + frmSerMon.rtbReceive.Text
            ElseIf strCmdStatus = "F8E" Then
                sOutPut = "Error 8E"
                frmSerMon.rtbSend.Text = sOutPut + ControlChars.NewLine + frmSerMon.rtbReceive.Text
                frmSerMon.rtbReceive.Text = "**" + ControlChars.NewLine + frmSerMon.rtbReceive.Text
            Else
                ' Otherwise frmMainMenu.Get_Device_Type runs, and the result is taken from the
                ' main menu's adapter box.
                Call frmMainMenu.Get_Device_Type()
                sOutPut = frmMainMenu.txtAdapter.Text
                frmSerMon.rtbSend.Text = ""
                frmSerMon.rtbReceive.Text = ""
            End If

            ' Column 0 is the zero-based position of the row among the kept rows.
            TypeList(R, 0) = CStr(i - 1)
            TypeList(R, 1) = sOutPut
            TypeList(R, 2) = strMfr
            TypeList(R, 3) = strPN
            TypeList(R, 4) = strVal
            R += 1 'v1.4.0sn if no DIP file exists.
            ' Abort stops after the current device is recorded; the file is still written.
            If chkAbort.Checked = True Then
                Exit For
            End If
        Next i

        Try
            ' Every TypeList row is written as one comma-joined line.
            Using writer As New StreamWriter(strFilePathName)
                For i = 0 To TypeList.GetUpperBound(0)
                    Dim rowList As New List(Of String)
                    For j = 0 To TypeList.GetUpperBound(1)
                        rowList.Add(TypeList(i, j))
                    Next
                    writer.WriteLine(String.Join(",", rowList.ToArray()))
                Next
            End Using
            Debug.Print("CSV file created successfully.")
        Catch ex As Exception
            ' Write errors are reported and end the run before the completion message.
            Console.WriteLine("Error: " & ex.Message)
            Beep2()
            MsgBox("File Creation Error: " & ControlChars.NewLine + ex.Message, CriticalOKOnly, "File Error")
            Exit Sub
        End Try

        endTime = DateAndTime.Now
        ' Calculate the elapsed time
        elapsed_time = endTime.Subtract(startTime)
        ' Elapsed seconds shown with two decimals, e.g. "12.35 seconds!".
        elapsed_time_double = elapsed_time.TotalSeconds
        Dim elapsed_time_string As String = elapsed_time_double.ToString("0.00") & " seconds!"
        MsgBox(CStr(R) + " devices in " + elapsed_time_string, InfoOKOnly, "DEVICE LIST COMPLETED")

    End Sub

    Private Sub btnAllICs_Click(sender As Object, e As EventArgs) Handles btnAllICs.Click
        'Same as above but does not test for DIP file existence
        Dim Lines() As String
        Dim j, i, k As Integer
        Dim TypeDevice(,) As String
        Dim TypeFileLength As Integer
        Dim FilenameEndString As String = ""
        Dim startTime As DateTime
        Dim endTime As DateTime
        Dim totalTime As DateTime
        Dim Rw, Ln As Integer
        Dim ListNum As Integer
        Dim dev_list_type, strtest2, SocType As String
        Dim strMfr, strPN, strVal As String
        Dim PN_Index1, PN_Index2, PN_Index3 As Integer
        Dim elapsed_time_double As Double

        ' Reads all four UniFamily type files without contacting the programmer and writes one CSV
        ' of every kept row. Each row holds a count, the list type, field 0, the manufacturer, the
        ' P/N, and the manufacturer and P/N joined.
        If bUniFamily = False Then
            MsgBox("Must be a UniFamily Model", CriticalOKOnly, "Wrong Programmer Type")
            Exit Sub
        End If
        Dim n As String
        Ln = 0 : Rw = 0
        Dim btkMfg As String = "U" 'Set to U for Unisite.
        btn = sender
        n = ""
        startTime = New DateTime
        endTime = New DateTime
        totalTime = New DateTime
        startTime = DateAndTime.Now
        Dim m As Integer = 0
        Const ARRAY_SIZE As Integer = 40000
        ' Rows 0 to 40000. Row 0 is the header, so at most 40000 devices fit across all four
        ' files.
        Dim SaveArray(ARRAY_SIZE, 5) As String
        dev_list_type = ""

        ' Unlike btnType_Click, the full chosen path is used for the output, and a CSV filter is
        ' offered.
        Using MySaveFileDialog As New SaveFileDialog
            MySaveFileDialog.FileName = n
            MySaveFileDialog.Filter = "CSV (*.csv)|*.csv|All files (*.*)|*.*"
            If MySaveFileDialog.ShowDialog() = DialogResult.OK Then
                strFileName = MySaveFileDialog.FileName
                strPath = IO.Path.GetDirectoryName(MySaveFileDialog.FileName)
                If Not Strings.Right(strPath, 1) = "\" Then strPath += "\"
                strExtension = IO.Path.GetExtension(MySaveFileDialog.FileName)
                strNameOnly = IO.Path.GetFileNameWithoutExtension(MySaveFileDialog.FileName)
                frmMainMenu.txtDataFile.Text = strFileName
            Else
                strFileStatus = "Cancel"
                Exit Sub
            End If
        End Using
        Dim strFilePathName As String = strPath + n

        SaveArray(0, 0) = "Count"
        SaveArray(0, 1) = "Type"  'column header
        SaveArray(0, 2) = "File Indx"
        SaveArray(0, 3) = "Mfg"
        SaveArray(0, 4) = "PN"
        SaveArray(0, 5) = "MFG & PN"

        Rw = 1

        ' Each pass loads one type file. Rw keeps counting across files, so the rows of all four
        ' end up in one table, in Logic, Memory, Micro, LogicAs order.
        For ListNum = 1 To 4
            Select Case ListNum
                Case 1
                    DevFileName = "UniFamily-Dash-Logic.csv"
                    n = strModel & "Logic.csv"
                    dev_list_type = "Logic"
                Case 2
                    DevFileName = "UniFamily-Dash-Mem.csv"
                    n = strModel & "Mem.csv"
                    dev_list_type = "Memory"
                Case 3
                    DevFileName = "UniFamily-Dash-Micro.csv"
                    n = strModel & "Micro.csv"
                    dev_list_type = "Micro"
                Case 4
                    DevFileName = "UniFamily-Dash-LogicAs.csv"
                    n = strModel & "LogicAs.csv"
                    dev_list_type = "LogicAs"
            End Select

            Lines = IO.File.ReadAllLines(DevFileName)
            TypeFileLength = Lines.Length()
            ' Columns 0 to 11. This reader stores fields from column 0, so the model bits sit in
            ' column 11 here rather than 12.
            ReDim TypeDevice(TypeFileLength, 11) 'v1.6.0 changed from 8 to 11 to fix Index Out of Range error.

            Try '.NET update v1.1
                Dim ThisFileLine As String
                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(DevFileName)
                    MyReader.TextFieldType = FileIO.FieldType.Delimited
                    MyReader.SetDelimiters(",")
                    MyReader.HasFieldsEnclosedInQuotes = True
                    Dim currentRow As String()
                    i = 1
                    k = 0
                    Ln = 0 'v1.6.0
                    ' The header line is read and dropped.
                    currentRow = MyReader.ReadFields()

                    Do
                        Try
                            currentRow = MyReader.ReadFields()
                            For Each currentField As String In currentRow
                                ' Fields fill row Ln from column 0. Ln advances only when the
                                ' model's bit is set, so any other row is overwritten by the next
                                ' line. For a model string that matches none of the four, Ln stays
                                ' 0 and the file adds no rows.
                                TypeDevice(Ln, k) = currentField
                                k += 1
                            Next
                            k = 0
                            If strModel = "2900" Then
                                ThisFileLine = (CLng("&H" & TypeDevice(Ln, 11)) And 1)
                                If ThisFileLine = "1" Then Ln += 1
                            ElseIf strModel = "3900" Then
                                ThisFileLine = (CLng("&H" & TypeDevice(Ln, 11)) And 2)
                                If ThisFileLine = "2" Then Ln += 1
                            ElseIf strModel = "AutoSite" Then
                                ThisFileLine = (CLng("&H" & TypeDevice(Ln, 11)) And 4)
                                If ThisFileLine = "4" Then Ln += 1
                            ElseIf strModel = "UniSite" Then
                                ThisFileLine = (CLng("&H" & TypeDevice(Ln, 11)) And 8)
                                If ThisFileLine = "8" Then Ln += 1
                            End If
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            Beep2()
                            MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                        End Try
                    Loop While Not MyReader.EndOfData
                End Using

            Catch ex As Exception
                Beep2()
                MsgBox("Error reading IC part numbers File at Line: " & CStr(i) & ControlChars.NewLine _
                       & "Prior line: " & TypeDevice(i - 1, 1) & " " & TypeDevice(i - 1, 4) & ControlChars.NewLine _
                       & DevFileName & ControlChars.NewLine + ControlChars.NewLine _
                       & "Will abort!")
                Exit Sub
            End Try

            m = Rw
            PN_Index1 = 1
            PN_Index2 = 3
            PN_Index3 = 0
            ' Field 0 is stored as the file index, field 1 as the manufacturer and field 3 as the
            ' P/N; asterisks in the P/N become "!".
            For i = 0 To Ln - 1
                strVal = TypeDevice(i, PN_Index3)
                strMfr = TypeDevice(i, PN_Index1)
                strPN = TypeDevice(i, PN_Index2)
                strPN = strPN.Replace("*", "!")

                ' The count restarts at 1 for each file.
                SaveArray(Rw, 0) = CStr(i + 1)
                SaveArray(Rw, 1) = dev_list_type
                SaveArray(Rw, 2) = strVal
                SaveArray(Rw, 3) = strMfr
                SaveArray(Rw, 4) = strPN
                SaveArray(Rw, 5) = strMfr + strPN

                Rw += 1
                ' Abort leaves only this file's loop; the following files are still read.
                If chkAbort.Checked = True Then
                    Exit For
                End If
            Next i
        Next

        ' Copies the used rows (the header plus Rw - 1 devices) into an array of exactly that
        ' size, so no empty rows are written.
        Dim myNewArray(Rw - 1, 5) As String
        For i = 0 To Rw - 1
            m = 0
            Do
                myNewArray(i, m) = SaveArray(i, m)
                m += 1
            Loop While m <= 5
        Next
        SaveArray = myNewArray

        ' An existing file of that name is removed before writing.
        If File.Exists(strFileName) Then
            File.Delete(strFileName)
        End If

        Try
            Using writer As New StreamWriter(strFileName)
                For i = 0 To SaveArray.GetUpperBound(0)
                    Dim rowList As New List(Of String)
                    For j = 0 To SaveArray.GetUpperBound(1)
                        rowList.Add(SaveArray(i, j))
                    Next
                    writer.WriteLine(String.Join(",", rowList.ToArray()))
                Next
            End Using
            Debug.Print("CSV file created successfully.")
        Catch ex As Exception
            Beep2()
            MsgBox("File Creation Error: " & ControlChars.NewLine + ex.Message, CriticalOKOnly, "File Error")
            Console.WriteLine("Error: " & ex.Message)
            Exit Sub
        End Try

        endTime = DateAndTime.Now
        ' Calculate the elapsed time
        elapsed_time = endTime.Subtract(startTime)
        elapsed_time_double = elapsed_time.TotalSeconds
        Dim elapsed_time_string As String = elapsed_time_double.ToString("0.00") & " seconds!"
        ' The count excludes the header row.
        MsgBox(CStr(Rw - 1) & " devices in " + elapsed_time_string & ControlChars.NewLine _
               & "Saved as: " & strFileName & ControlChars.NewLine _
               & "Note: 1. File includes a column header row" & ControlChars.NewLine _
               & "      2. Asterisks replaced by Exclamation Points" & ControlChars.NewLine _
               & "      3. For Excel, must IMPORT file and set PN column(5) to Text", InfoOKOnly, "DEVICE LIST COMPLETED")
    End Sub

End Class
