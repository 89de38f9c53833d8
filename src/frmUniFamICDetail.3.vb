' Runs a one- or two-criterion search over DataGridView1 and copies the hits into DataGridView2,
' then loads a double-clicked result into frmMainMenu and sets up that device. Each criterion is a
' case-insensitive substring test or an exact match on a chosen column, or on the last column when
' none is given. The two hit lists are combined with AND or OR by selecting rows in DataGridView1,
' and that selection then becomes the result set. On a double-click, CorrectMfg writes the shared
' strPgmMfg, which the handler reads right after the call.
Partial Public Class frmUniFamICDetail
    Inherits System.Windows.Forms.Form

    Private Sub btnFindMfgPN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindMfgPN.Click
        Dim i, j, intModelMaxRow, intSelMaxRow, col1, col2 As Integer
        Dim blnStringEquals2, blnTemp, blnFound As Boolean
        Dim strPN As String
        Dim objFilteredRow As DataGridViewRow
        Dim list As List(Of DataGridViewRow)
        txtPleaseWait2.Text = "PLEASE WAIT"
        ' When criterion 1 is empty, criterion 2 and its column move into slot 1, so a search
        ' typed only in the second box still runs as a single-criterion search. The exact-match
        ' checkboxes are not swapped here. The search stops only when both boxes are empty.
        blnStringEquals2 = txtSrchMfg.Text = "" Or txtSrchMfg.Text Is Nothing
        If blnStringEquals2 Then
            txtSrchMfg.Text = txtSrchPN.Text
            txtSrchPN.Text = ""
            txtCol1.Text = txtCol2.Text
            txtCol2.Text = ""
            blnStringEquals2 = txtSrchMfg.Text = "" Or txtSrchMfg.Text Is Nothing
            If blnStringEquals2 Then
                MsgBox("No Criteria1 entered!", InfoOKOnly, "Criteria 1 Not Entered")
                Exit Sub
            End If
        End If
        ' An empty column field is allowed and means the search uses the grid's last column.
        blnStringEquals2 = txtCol1.Text = "" Or txtCol1.Text Is Nothing
        If blnStringEquals2 Then
        Else
            ' The column must be one character that IsNumeric accepts, and it must name an existing
            ' column, from 1 to the grid's column count.
            blnTemp = IsNumeric(txtCol1.Text) = False OrElse Len(txtCol1.Text) > 1 OrElse CInt(txtCol1.Text) < 1 OrElse CInt(txtCol1.Text) > DataGridView1.Columns.Count
            ' Because only one character is allowed, only columns 1 to 9 can be named. In a
            ' 12-column grid, column 12 can still be searched by leaving the field empty, but
            ' columns 10 and 11 cannot be searched at all.
            If blnTemp Then
                MsgBox("Criteria column must be a single digit numeric only!", CriticalOKOnly, "Column Error")
                Exit Sub
            End If
        End If
        ' The selection in DataGridView1 is later read back as the result set, so any rows left
        ' selected from an earlier search would otherwise show up as matches.
        DataGridView1.ClearSelection()
        Cursor = Cursors.WaitCursor
        DataGridView2.Rows.Clear()
        txtPleaseWait2.Visible = True
        ' Lets the wait text and the wait cursor repaint before the row scans block the UI thread.
        Application.DoEvents()
        txtMatches.Text = ""
        ' When the second criterion targets column 2, the two criteria are swapped, along with
        ' their columns and exact flags, so the column-2 search runs first. The swap is written
        ' back to the controls, so the user sees the new order and a repeated search keeps it.
        If txtSrchPN.Text <> "" AndAlso txtSrchPN.Text <> Nothing AndAlso txtCol2.Text = "2" Then ' for CODE LIB searchs
            strPN = txtSrchPN.Text
            txtSrchPN.Text = txtSrchMfg.Text
            txtCol2.Text = txtCol1.Text
            txtSrchMfg.Text = strPN
            txtCol1.Text = "2"
            blnTemp = chkExact1.Checked
            chkExact1.Checked = chkExact2.Checked
            chkExact2.Checked = blnTemp
            Application.DoEvents()
        End If
        ' The search strings are captured after any swap, so the queries below use the final
        ' order.
        Dim sMfg = txtSrchMfg.Text
        Dim sPN = txtSrchPN.Text
        Dim matchedCellsCol1() As DataGridViewCell
        Dim selectedRow As DataGridViewRow

        If txtCol1.Text = "" Or txtCol1.Text = Nothing Then
            ' Iterate through all DataGridView rows
            If chkExact1.Checked = False Then
                ' Cells with no value are skipped. A non-exact search is a case-insensitive
                ' substring test, so "27c" matches "27C256", while an exact search needs the full
                ' text with the same case.
                matchedCellsCol1 = (From objRow As DataGridViewRow In DataGridView1.Rows
                Let cellB = DataGridView1.Columns.Count() - 1
                Let objCell As DataGridViewCell = objRow.Cells(cellB)
                Where objCell.Value IsNot Nothing AndAlso objCell.Value.ToString().IndexOf(sMfg, StringComparison.OrdinalIgnoreCase) >= 0
                Select objCell).ToArray()
            Else
                matchedCellsCol1 = (From objRow As DataGridViewRow In DataGridView1.Rows
                Let cellB = DataGridView1.Columns.Count() - 1
                Let objCell As DataGridViewCell = objRow.Cells(cellB)
                Where objCell.Value IsNot Nothing AndAlso objCell.Value.ToString() = sMfg
                Select objCell).ToArray()  'reqd for WARPING
            End If
        Else ' this will search on any column entered
            ' The user's column number counts from 1 and is turned into a cell index, so "3" reads
            ' Cells(2).
            col1 = CInt(txtCol1.Text) - 1
            If Not chkExact1.Checked Then
                matchedCellsCol1 = (From objRow As DataGridViewRow In DataGridView1.Rows
                Let cellB = col1
                Let objCell As DataGridViewCell = objRow.Cells(cellB)
                Where objCell.Value IsNot Nothing AndAlso objCell.Value.ToString().IndexOf(sMfg, StringComparison.OrdinalIgnoreCase) >= 0
                Select objCell).ToArray()
            Else
                matchedCellsCol1 = (From objRow As DataGridViewRow In DataGridView1.Rows
                Let cellB = col1
                Let objCell As DataGridViewCell = objRow.Cells(cellB)
                Where objCell.Value IsNot Nothing AndAlso objCell.Value.ToString() = sMfg
                Select objCell).ToArray() 'reqd for WARPING
            End If
        End If
        ' The search stops when criterion 1 has no hits. The one case that goes on is OR mode with
        ' a second criterion, where hits from the second list alone can still be shown.
        If (matchedCellsCol1.Length = 0 And rbAnd.Checked = True) Or (matchedCellsCol1.Length = 0 And txtSrchPN.Text = "") Then  'reqd for WARPING
            Beep2()
            txtPleaseWait2.Text = "No match to: " & txtSrchMfg.Text
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' This stays Nothing when there is no second criterion, and the test further down uses
        ' that to take the single-criterion path.
        Dim matchedCellsCol() As DataGridViewCell = Nothing
        If Len(txtSrchPN.Text) > 0 Then
            If txtCol2.Text = "" Or txtCol2.Text Is Nothing Then
            Else
                blnTemp = IsNumeric(txtCol2.Text) = False OrElse Len(txtCol2.Text) > 1 OrElse CInt(txtCol2.Text) < 1 OrElse CInt(txtCol2.Text) > DataGridView1.Columns.Count
                If blnTemp Then
                    MsgBox("Criteria column must be a single digit numeric only!", CriticalOKOnly, "Column Error")
                    Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
            If txtCol2.Text = "" Or txtCol2.Text = Nothing Then
                If chkExact2.Checked = False Then
                    matchedCellsCol = (From objRow As DataGridViewRow In DataGridView1.Rows
                    Let cellB = DataGridView1.Columns.Count() - 1
                    Let objCell As DataGridViewCell = objRow.Cells(cellB)
                    Where objCell.Value IsNot Nothing AndAlso objCell.Value.ToString().IndexOf(sPN, StringComparison.OrdinalIgnoreCase) >= 0
                    Select objCell).ToArray()
                Else
                    matchedCellsCol = (From objRow As DataGridViewRow In DataGridView1.Rows
                    Let cellB = DataGridView1.Columns.Count() - 1
                    Let objCell As DataGridViewCell = objRow.Cells(cellB)
                    Where objCell.Value IsNot Nothing AndAlso objCell.Value.ToString() = sPN
                    Select objCell).ToArray()
                End If
            Else
                col2 = CInt(txtCol2.Text) - 1
                If Not chkExact2.Checked Then
                    matchedCellsCol = (From objRow As DataGridViewRow In DataGridView1.Rows
                    Let cellB = col2
                    Let objCell As DataGridViewCell = objRow.Cells(cellB)
                    Where objCell.Value IsNot Nothing AndAlso objCell.Value.ToString().IndexOf(sPN, StringComparison.OrdinalIgnoreCase) >= 0
                    Select objCell).ToArray()
                Else
                    matchedCellsCol = (From objRow As DataGridViewRow In DataGridView1.Rows
                    Let cellB = col2
                    Let objCell As DataGridViewCell = objRow.Cells(cellB)
                    Where objCell.Value IsNot Nothing AndAlso objCell.Value.ToString() = sPN
                    Select objCell).ToArray()
                End If
            End If
        End If

        ' AndAlso keeps matchedCellsCol from being read unless a second criterion was given, which
        ' is the only case where it was filled.
        If Len(txtSrchPN.Text) > 0 AndAlso matchedCellsCol.Length = 0 AndAlso rbAnd.Checked Then
            Beep2()
            txtPleaseWait2.Text = "No match to: " & txtSrchPN.Text
            Cursor = Cursors.Default
            Exit Sub
        End If
        If matchedCellsCol IsNot Nothing Then
            blnFound = False
            ' AND compares row indices pairwise and selects each row found in both lists. For
            ' example, hits in rows {3,7,9} and {7,12} select only row 7. The outer loop runs over
            ' the larger array, but the selected rows are the same either way.
            If rbAnd.Checked Then
                If matchedCellsCol1.Length > matchedCellsCol.Length Then
                    For intModelMaxRow = 0 To matchedCellsCol1.Length - 1
                        For intSelMaxRow = 0 To matchedCellsCol.Length - 1
                            i = matchedCellsCol1(intModelMaxRow).RowIndex
                            If i = matchedCellsCol(intSelMaxRow).RowIndex Then
                                DataGridView1.Rows(i).Selected = True
                                blnFound = True
                            End If
                        Next
                    Next
                Else
                    For intModelMaxRow = 0 To matchedCellsCol.Length - 1
                        For intSelMaxRow = 0 To matchedCellsCol1.Length - 1
                            i = matchedCellsCol(intModelMaxRow).RowIndex
                            If i = matchedCellsCol1(intSelMaxRow).RowIndex Then
                                DataGridView1.Rows(i).Selected = True
                                blnFound = True
                            End If
                        Next
                    Next
                End If
            ElseIf rbOr.Checked Then
                ' OR selects every row from either list. A row in both lists is simply selected
                ' twice. If neither radio button is checked, nothing is selected and the no-match
                ' message follows.
                For intModelMaxRow = 0 To matchedCellsCol1.Length - 1
                    i = matchedCellsCol1(intModelMaxRow).RowIndex
                    DataGridView1.Rows(i).Selected = True
                    blnFound = True
                Next
                For intModelMaxRow = 0 To matchedCellsCol.Length - 1
                    i = matchedCellsCol(intModelMaxRow).RowIndex
                    DataGridView1.Rows(i).Selected = True
                    blnFound = True
                Next
            End If
            If blnFound = False Then
                Beep2()
                txtPleaseWait2.Text = "No match to Criteria combination."
                Cursor = Cursors.Default
                Exit Sub
            End If
        Else
            ' With a single criterion, every row it hit is selected.
            For intModelMaxRow = 0 To matchedCellsCol1.Length - 1
                i = matchedCellsCol1(intModelMaxRow).RowIndex
                DataGridView1.Rows(i).Selected = True
            Next
        End If
        j = 0
        DataGridView2.Rows.Clear()
        list = New List(Of DataGridViewRow)
        blnTemp = False
        Dim intRow As Integer = 0
        ' j counts each selected row, while only rows that are not the new-row placeholder are
        ' copied.
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If row.Selected Then
                j += 1
                selectedRow = row
                If j = 1 Then intRow = selectedRow.Index
                If Not selectedRow.IsNewRow Then
                    ' The cloned row is filled with values by column index, so DataGridView2 must
                    ' have the same column layout as DataGridView1.
                    objFilteredRow = selectedRow.Clone
                    For Each cell As DataGridViewCell In selectedRow.Cells
                        objFilteredRow.Cells(cell.ColumnIndex).Value = cell.Value
                    Next
                    DataGridView2.Rows.Add(objFilteredRow)
                End If
            End If
        Next
        txtMatches.Text = j.ToString("N0")
        DataGridView2.ClearSelection()
        txtPleaseWait2.Visible = False
        ' Results are shown in ascending order of the first column, not in the order they matched.
        DataGridView2.Sort(DataGridView2.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        Cursor = Cursors.Default
        Beep2()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        DataGridView2.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Pressing Enter in either search box runs the same search. The sender and event arguments are
    ''' passed as Nothing, and the search handler never reads them.
    ''' </summary>
    Private Sub txtSrchMfg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSrchMfg.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnFindMfgPN_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtSrchPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSrchPN.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnFindMfgPN_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The result is not returned; it goes into the shared strPgmMfg, which starts as strMfg. The
    ''' prefixes are the first 2, 3 and 4 characters of the part number, or fewer if it is shorter.
    ''' Manufacturers with no matching case keep their name unchanged.
    ''' </summary>
    Private Sub CorrectMfg(ByVal strMfg As String, ByVal strPN As String)
        Dim strPNA, strPNAA, strPNAAAA As String
        strPNA = Mid(strPN, 1, 2)
        strPNAA = Mid(strPN, 1, 3)
        strPNAAAA = Mid(strPN, 1, 4)
        strPgmMfg = strMfg
        ' A part number containing " AS " gets "-XPGM" added unless the suffix is already there,
        ' and in that case the manufacturer mapping below is skipped entirely. For example,
        ' "NATIONAL" becomes "NATNL-XPGM".
        If InStr(strPN, " AS ") <> 0 And InStr(strMfg, "-XPGM") = 0 Then  'If xProgrammer
            strPgmMfg = strMfg & "-XPGM"
            If strPgmMfg = "NATIONAL-XPGM" Then
                strPgmMfg = "NATNL-XPGM"
            End If
            If strPgmMfg = "STMICROELECT-XPGM" Then
                strPgmMfg = "SGS-THO-XPGM"
            End If
        Else
            'One Manufacturer in LP filename but two in PgmMFG are listed. Need to make use of part number to decide which one is valid for IC
            Select Case strMfg
                Case Is = "AUSTIN SEM"
                    strPgmMfg = "AUSTIN SEMI"
                Case Is = "WAFERSCALE"
                    strPgmMfg = "WSI"
                Case Is = "PMC"
                    If strPNAAAA = "29FS" Or strPNAAAA = "29LP" Then
                        strPgmMfg = "PSS"
                    End If
                ' STMICROELECT keeps its own name when the part number has no " AS ".
                Case Is = "STMICROELECT"
                Case Is = "ICT"
                    If strPN = "78C16A" Then
                        strPgmMfg = "IDT"
                    End If
                ' The order of the tests matters here. "10P4" is matched exactly before the "10"
                ' prefix, so it maps to MMI-PROM rather than AMD-ARCHIVE. "1736A" maps to
                ' AMD-ARCHIVE, while "29LV040" fails the four-character tests and maps to AMD
                ' through its "29" prefix. Any AMD part that matches no archive or MMI-PROM prefix
                ' ends as "AMD".
                Case Is = "AMD"
                    If strPNAAAA = "1736" Or strPNAAAA = "1765" Then
                        strPgmMfg = "AMD-ARCHIVE"
                    ElseIf strPNA = "27" Or strPNA = "28" Or strPNA = "29" Then
                        strPgmMfg = "AMD"
                    ElseIf strPN = "10P4" Then
                        strPgmMfg = "MMI-PROM"
                    ElseIf strPNA = "10" Or strPNA = "12" Or strPNA = "14" Then
                        strPgmMfg = "AMD-ARCHIVE"
                    ElseIf strPNA = "M4" Or strPNA = "M5" Or strPNA = "LV" Then
                        strPgmMfg = "AMD"
                    ElseIf strPNAA = "16A" Or strPNAA = "16C" Or strPNAA = "16H" Or strPNAA = "16P" Or strPNAA = "20S" Then
                        strPgmMfg = "AMD-ARCHIVE"
                    ElseIf strPNAAAA = "16L2" Or strPNAAAA = "16L6" Or strPNAAAA = "16RP" Or strPNAAAA = "16X4" Or strPNAAAA = "18L4" Or strPNAAAA = "20C1" Or strPNAAAA = "20L2" Or strPNAAAA = "20RP" Or strPNAAAA = "20RS" Or strPNAAAA = "PLS1" Then
                        strPgmMfg = "AMD-ARCHIVE"
                    ElseIf strPNAAAA = "LV16" Or strPNAAAA = "LV22" Or strPNAAAA = "16RP" Or strPNAAAA = "MACH" Or strPNAAAA = "CE61" Or strPNAAAA = "20C1" Or strPNAAAA = "20L2" Or strPNAAAA = "20RP" Or strPNAAAA = "20RS" Then
                        strPgmMfg = "AMD"
                    Else
                        strPgmMfg = "AMD"
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Reads the row of the first selected cell from fixed columns: 1 is the manufacturer, 2 the
    ''' part number, 3 the pins, 4 the package, 5 the notes and 8 the version.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        Dim strMfg, strPN, strPkg, strPins, strDeviceVer, strNotes As String
        Dim strWhichOne As String
        Dim intRow As Integer
        Dim i As Integer
        ' A model mismatch only raises a warning, and the selection goes ahead.
        If strModelDetails <> strModel Then
            MsgBox("NOTE: The model selected does not match model on Main Menu." + vbNewLine + "Part Number may not be supported.", InfoOKOnly, "MODEL MISMATCH")
        End If
        intRow = DataGridView2.SelectedCells.Item(0).RowIndex
        i = CInt(intRow.ToString)
        ' The flag is set true here and again after the device setup, so it reads true when this
        ' handler ends, whatever the called routines did with it.
        bUniFamilyGridViewDeviceSelection = True  'INDICATE CAME FROM THIS SECTION OF TWO SELECTION
        strNotes = DataGridView2.Rows(i).Cells(5).Value.ToString
        strMfg = DataGridView2.Rows(i).Cells(1).Value.ToString
        strPN = DataGridView2.Rows(i).Cells(2).Value.ToString
        strPkg = DataGridView2.Rows(i).Cells(4).Value.ToString
        strPins = DataGridView2.Rows(i).Cells(3).Value.ToString
        strDeviceVer = DataGridView2.Rows(i).Cells(8).Value.ToString
        ' Must run before the next line, because the next line reads the strPgmMfg it sets.
        CorrectMfg(strMfg, strPN)
        frmMainMenu.txtCompany.Text = strPgmMfg
        frmMainMenu.txtPartNumber.Text = strPN
        frmMainMenu.txtPackage.Text = strPkg
        frmMainMenu.txtFam_Pin.Text = strPins
        frmMainMenu.txtVer.Text = strDeviceVer
        frmMainMenu.txtBlockSize.Text = "" 'Truncation is done in ReadICNotesFile Mod
        frmMainMenu.txtRAMCS2.Text = strNotes
        frmMainMenu.btnChkSum2.Enabled = True
        ' The grid is hidden behind the wait text while the device work runs, and both are
        ' restored afterwards whatever the result.
        DataGridView2.Visible = False : txtPleaseWait2.Visible = True
        Application.DoEvents()
        ' The main-menu fields are already filled before this point. The pin-out is sent and the
        ' device set up only when the pre-connection tests pass.
        If PreConnectionTests() = True Then  'If it returns false then don't bother connection test or changing device
            frmMainMenu.SendFamPinOut()
            ' A "Fail" status after sending the pin-out marks the adapter field instead of setting
            ' up the device.
            If strCmdStatus = "Fail" Then
                frmMainMenu.txtAdapter.Text = "** MFG/PN BAD **"
            Else
                strWhichOne = frmMainMenu.txtAdapter.Text
                ' The device counts as a logic device when the adapter text contains PAL, POF, LOF
                ' or FPGA, and this is decided before SetUpChangedDevice runs.
                If InStr(strWhichOne, "PAL") <> 0 Or InStr(strWhichOne, "POF") <> 0 Or InStr(strWhichOne, "LOF") <> 0 Or InStr(strWhichOne, "FPGA") <> 0 Then
                    LogicDevice = True
                Else
                    LogicDevice = False
                End If
                frmMainMenu.SetUpChangedDevice()
            End If
        End If
        txtPleaseWait2.Visible = False : DataGridView2.Visible = True
        bUniFamilyGridViewDeviceSelection = True
        ' With notes enabled, the previous footnote is cleared and the notes form closed first.
        ' New notes are shown only if this row has any, so a row without notes leaves the notes
        ' window closed.
        If chkShowDevNotes.Checked Then
            strDeviceFootnote = ""
            frmDeviceNotes.Close()
        End If
        If chkShowDevNotes.Checked = True And Len(strNotes) > 0 Then
            strDeviceFootnote = " Notes:" & strNotes
            frmDevSelect.FootnoteFind(strNotes)
        End If
        Beep2()
    End Sub
End Class
