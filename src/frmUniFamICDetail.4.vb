' Handles the user actions on a device-detail form with two grids, DataGridView1 and
' DataGridView2. Double-clicking a DataGridView1 row copies that part's columns into frmMainMenu,
' runs PreConnectionTests and SendFamPinOut, and then either marks the adapter as bad or
' classifies it as a logic device and calls SetUpChangedDevice. Right-click menus and Enter keys
' copy a cell value and its 1-based column number into one of two search criteria, then run
' btnFindMfgPN_Click. The scale box resizes all nine columns and the row height of both grids
' together. The form shares state with other forms through bUniFamilyGridViewDeviceSelection,
' strDeviceFootnote, LogicDevice and strPgmMfg.
Partial Public Class frmUniFamICDetail
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim myRow As Integer
        Dim MgrColA, PartNum, PkgColC, FamPin, strFam, strFamPin, strVer As String, intRow As Integer


        ' A model mismatch only produces a warning; the selection still goes through.
        If strModelDetails <> strModel Then
            MsgBox("NOTE: The model selected does not match model on Main Menu." & vbNewLine & "Part Number may not be supported.", InfoOKOnly, "MODEL MISMATCH")
        End If

        ' Uses the row of the first selected cell, whichever column was double-clicked.
        intRow = DataGridView1.SelectedCells.Item(0).RowIndex

        ' The ToString/CInt round trip gives back the same row number.
        myRow = CInt(intRow.ToString)

        ' This flag is True only while the main-menu update below runs, and it is cleared again
        ' after it.
        bUniFamilyGridViewDeviceSelection = True

        ' Column 5 goes to txtRAMCS2 and is also the footnote key used at the end of this method;
        ' columns 1 to 4 and 8 fill the company, part, package, family/pin and version boxes.
        FamPin = DataGridView1.Rows(myRow).Cells(5).Value.ToString
        MgrColA = DataGridView1.Rows(myRow).Cells(1).Value.ToString

        PartNum = DataGridView1.Rows(myRow).Cells(2).Value.ToString
        strFam = DataGridView1.Rows(myRow).Cells(4).Value.ToString
        strFamPin = DataGridView1.Rows(myRow).Cells(3).Value.ToString
        strVer = DataGridView1.Rows(myRow).Cells(8).Value.ToString


        ' The company box is filled from strPgmMfg after this call rather than from column 1
        ' directly.
        CorrectMfg(MgrColA, PartNum)

        frmMainMenu.txtCompany.Text = strPgmMfg
        frmMainMenu.txtPartNumber.Text = PartNum
        frmMainMenu.txtPackage.Text = strFam
        frmMainMenu.txtFam_Pin.Text = strFamPin

        frmMainMenu.txtVer.Text = strVer
        frmMainMenu.txtBlockSize.Text = ""
        frmMainMenu.txtRAMCS2.Text = FamPin
        frmMainMenu.btnChkSum2.Enabled = True

        ' The grid is hidden and the wait text shown, and DoEvents lets both changes paint before
        ' the slow tests run.
        DataGridView1.Visible = False
        txtPleaseWait1.Visible = True
        Application.DoEvents()
        If PreConnectionTests() = True Then
            ' The purpose of the SendFamPinOut is to get the filename by passing info obtained about part from UniFamily Software
            frmMainMenu.SendFamPinOut()

            ' After a failed lookup, SetUpChangedDevice and the LogicDevice update are skipped.
            If strCmdStatus = "Fail" Then
                frmMainMenu.txtAdapter.Text = "** MFG/PN BAD **"
            Else
                PkgColC = frmMainMenu.txtAdapter.Text
                ' The adapter text is a substring match. For example, "xx_PAL_Cyp" or "xx_LOF"
                ' sets LogicDevice to True.
                If (InStr(PkgColC, "PAL") <> 0) Or (InStr(PkgColC, "POF") <> 0) Or (InStr(PkgColC, "LOF") <> 0) Or (InStr(PkgColC, "FPGA") <> 0) Then
                    LogicDevice = True        'These devices are fuse devices: xx_POF Key can be adapter entry, xx_PAL_Cyp is PAL file, xx_LOF is Lattice fuse file
                Else
                    LogicDevice = False
                End If

                frmMainMenu.SetUpChangedDevice()
            End If

        End If

        ' This restore runs whether or not the tests passed.
        txtPleaseWait1.Visible = False
        DataGridView1.Visible = True
        bUniFamilyGridViewDeviceSelection = False

        ' Any open notes window is closed first, so the one opened below shows only the new part's
        ' notes.
        If chkShowDevNotes.Checked = True Then
            strDeviceFootnote = ""
            frmDeviceNotes.Close()
        End If

        ' If column 5 is empty, the notes window stays closed after the close above.
        If (chkShowDevNotes.Checked = True) And (Len(FamPin) > 0) Then
            strDeviceFootnote = " Notes:" & FamPin
            frmDevSelect.FootnoteFind(FamPin)
        End If

        Beep2()
    End Sub

    Private Sub btnClr1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClr1.Click
        txtSrchMfg.Text = ""
        txtCol1.Text = ""
        ' Focus goes back to the criterion text so the user can type a new one.
        txtSrchMfg.Select()
    End Sub

    Private Sub btnClr2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClr2.Click
        txtSrchPN.Text = ""
        txtCol2.Text = ""
        txtSrchPN.Select()
    End Sub

    Private Sub txtCol1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCol1.KeyDown
        ' Enter in the column box runs a search only when criterion 1 has text.
        If (txtSrchMfg.Text = "") Or (txtSrchMfg.Text = Nothing) Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            btnFindMfgPN_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtCol2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCol2.KeyDown
        ' Enter in the second column box needs both criteria filled before it searches.
        If (txtSrchMfg.Text = "") Or (txtSrchMfg.Text = Nothing) Or (txtSrchPN.Text = "") Or (txtSrchPN.Text = Nothing) Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            btnFindMfgPN_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnScaleGrids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScaleGrids.Click
        Dim TotalColWidths As Integer, DesignColWidths As Integer
        Dim fscale As Single, ColWidth As Integer
        ' These are the unscaled widths of the nine columns, which add up to 943. Because the
        ' array is Byte, each entry must stay at or below 255.
        Dim DesignColWidth() As Byte = {55, 115, 140, 40, 80, 68, 200, 200, 45}
        Dim vHeight As Single

        Dim intScale As Integer
        ' The 50 to 200 range applies only when sender is set, that is, on a real click. A call
        ' with Nothing, as from the key handler, is stopped only by text that is not an integer.
        If Not Integer.TryParse(txtColScale.Text, intScale) OrElse _
           (sender IsNot Nothing AndAlso (intScale < 50 OrElse intScale > 200)) Then
            MsgBox("Value < 50 or > 200.", CriticalOKOnly, "Value out of Range")
            Exit Sub
        End If
        UFamilyColScale = intScale

        fscale = UFamilyColScale / 100

        DesignColWidths = 0
        TotalColWidths = 0

        ' Loops over columns 0 to 8, so both grids must have at least nine columns.
        For ColWidth = 0 To 8

            DesignColWidths = DesignColWidths + DesignColWidth(ColWidth)
            ' Prints the width before it changes.
            Debug.Print(DataGridView1.Columns(ColWidth).Width)

            ' The scaled Single is stored in an Integer width and rounds to even. For example, at
            ' a scale of 150, column 0 becomes 55 × 1.5 = 82.5 and is stored as 82.
            DataGridView1.Columns(ColWidth).Width = CSng(DesignColWidth(ColWidth) * fscale)
            DataGridView2.Columns(ColWidth).Width = CSng(DesignColWidth(ColWidth) * fscale)
            ' Adds up the rounded widths that were actually applied, not the exact products.
            TotalColWidths = TotalColWidths + DataGridView1.Columns(ColWidth).Width
        Next ColWidth

        txtVScrollBarWidth.Text = SystemInformation.VerticalScrollBarWidth
        txtDesignColWidth.Text = DesignColWidths

        vHeight = 24.0

        ' The row height scales the same way, so a scale of 150 gives 24 × 1.5 = 36.
        DataGridView1.RowTemplate.Height = vHeight * fscale
        DataGridView2.RowTemplate.Height = vHeight * fscale

        txtTotalColWidths.Text = TotalColWidths
        txtGridWidth.Text = DataGridView2.Width
        txtGridColHeights.Text = DataGridView2.ColumnHeadersHeight
        ' Reading Rows(0) needs at least one row in DataGridView1.
        txtColHeights.Text = DataGridView1.Rows(0).Height

    End Sub

    Private Sub txtColScale_KeyDown(sender As Object, e As KeyEventArgs) Handles txtColScale.KeyDown
        If Not (IsNumeric(e.KeyCode)) Then
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            If (txtColScale.Text = "") Or (txtColScale.Text = Nothing) Then
                Exit Sub
            End If
            ' The 50 to 200 range is checked here, and by the Scale button only when it is
            ' clicked.
            If (Convert.ToInt32(txtColScale.Text) < 50) Or (Convert.ToInt32(txtColScale.Text) > 200) Then
                MsgBox("Value < 50 or > 200.", CriticalOKOnly, "Value out of Range")
                Exit Sub
            End If
            ' The range was already checked above, so the scale routine is called with Nothing.
            btnScaleGrids_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtColScale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColScale.KeyPress
        Dim TestEntryNum As Integer

        ' Allows only digits, Enter (13) and Backspace (8). Any other key is marked Handled so it
        ' never reaches the text, which keeps Convert.ToInt32 in the Enter handler working on
        ' digits only.
        If IsNumeric(e.KeyChar) OrElse Asc(e.KeyChar) = 13 OrElse Asc(e.KeyChar) = 8 Then
            TestEntryNum = 0
        Else
            TestEntryNum = 1
        End If

        If TestEntryNum Then
            e.Handled = True
        End If


    End Sub

    Private Sub DataGridView1_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter

    End Sub

    Private Sub btnShowNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowNotes.Click
        Dim myRow As Integer, Endnotes As String, intRow As Integer

        ' Takes the part from the first selected cell's row, so it works from the menu as well as
        ' from the button.
        intRow = DataGridView1.SelectedCells.Item(0).RowIndex

        myRow = intRow.ToString
        bUniFamilyGridViewDeviceSelection = True
        ' Column 5 is the same footnote key that the double-click handler uses.
        Endnotes = DataGridView1.Rows(myRow).Cells(5).Value.ToString
        strDeviceFootnote = " Notes:" & Endnotes
        frmDevSelect.FootnoteFind(Endnotes)

        Beep2()
    End Sub

    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        ' A right-click moves the current cell to the cell under the pointer, so the context-menu
        ' copies act on that cell.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Header clicks report index -1 and are ignored, because the grid indexer would fail
            ' on them.
            If (e.RowIndex < 0) Or (e.ColumnIndex < 0) Then
                Exit Sub
            End If

            DataGridView1.CurrentCell = DataGridView1(e.ColumnIndex, e.RowIndex)
        End If
    End Sub

    Private Sub DataGridView2_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If (e.RowIndex < 0) Or (e.ColumnIndex < 0) Then
                Exit Sub
            End If

            DataGridView2.CurrentCell = DataGridView2(e.ColumnIndex, e.RowIndex)
        End If
    End Sub

    Private Sub CopyCellToCriteria1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyCellToCriteria1ToolStripMenuItem.Click

        If DataGridView1.CurrentCell IsNot Nothing Then
            Dim value As String
            Dim value2 As Integer

            value = DataGridView1.CurrentCell.Value.ToString
            ' The column is stored 1-based. For example, a cell in column index 2 puts "3" in
            ' txtCol1.
            value2 = DataGridView1.CurrentCell.ColumnIndex + 1
            txtSrchMfg.Text = value
            txtCol1.Text = value2
            Clipboard.SetText(value)
        End If
    End Sub

    Private Sub CopyCellToCriteria1ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyCellToCriteria1ToolStripMenuItem1.Click

        If DataGridView2.CurrentCell IsNot Nothing Then
            Dim value As String
            Dim value2 As Integer

            ' This does the same as the DataGridView1 version, but it takes the cell from
            ' DataGridView2 and still fills criterion 1.
            value = DataGridView2.CurrentCell.Value.ToString
            value2 = DataGridView2.CurrentCell.ColumnIndex + 1
            txtSrchMfg.Text = value
            txtCol1.Text = value2
            Clipboard.SetText(value)
        End If
    End Sub


    Private Sub CopyCellToCriteria2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyCellToCriteria2ToolStripMenuItem.Click
        If DataGridView1.CurrentCell IsNot Nothing Then
            Dim value As String
            Dim value2 As Integer
            ' This fills criterion 2 (txtSrchPN/txtCol2) with the same 1-based column rule.
            value = DataGridView1.CurrentCell.Value.ToString
            value2 = DataGridView1.CurrentCell.ColumnIndex + 1
            txtSrchPN.Text = value
            txtCol2.Text = value2
            Clipboard.SetText(value)
        End If
    End Sub

    Private Sub CopyCellToCriteria2ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyCellToCriteria2ToolStripMenuItem1.Click
        If DataGridView2.CurrentCell IsNot Nothing Then
            Dim value As String
            Dim value2 As Integer
            value = DataGridView2.CurrentCell.Value.ToString
            value2 = DataGridView2.CurrentCell.ColumnIndex + 1
            txtSrchPN.Text = value
            txtCol2.Text = value2
            Clipboard.SetText(value)
        End If
    End Sub

    Private Sub FindMatchesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindMatchesToolStripMenuItem.Click
        ' The menu items pass Nothing and reuse the button handlers, so they behave the same as
        ' the buttons.
        btnFindMfgPN_Click(Nothing, Nothing)
    End Sub

    Private Sub ShowFootnotesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowFootnotesToolStripMenuItem.Click
        btnShowNotes_Click(Nothing, Nothing)
    End Sub

    Private Sub FindMatchesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FindMatchesToolStripMenuItem1.Click
        btnFindMfgPN_Click(Nothing, Nothing)
    End Sub

    Private Sub ShowFootnotesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ShowFootnotesToolStripMenuItem1.Click
        btnShowNotes_Click(Nothing, Nothing)
    End Sub

    Private Sub CopySelectedRowsToClipboardToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopySelectedRowsToClipboardToolStripMenuItem1.Click
        ' Copies whatever cells are selected in DataGridView2, in the grid's own clipboard format.
        Clipboard.SetDataObject(Me.DataGridView2.GetClipboardContent)
    End Sub

    Private Sub btnShow3rdParty_Click(sender As Object, e As EventArgs) Handles btnShow3rdParty.Click
        frmOtherUFamAdapters.Show()

    End Sub
    Private Sub CopyCellToClipBdToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CopyCellToClipBdToolStripMenuItem1.Click
        ' Copies the selected DataGridView1 cells.
        Clipboard.SetDataObject(Me.DataGridView1.GetClipboardContent)
    End Sub
    Private Sub txtJumpMfg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtJumpMfg.TextChanged
        ' Runs on every keystroke, using the trimmed text as a prefix.
        Dim StrMFg As String = Trim(txtJumpMfg.Text), bFound As Boolean

        bFound = False

        For Each dgr As DataGridViewRow In DataGridView1.Rows
            Dim vcell As DataGridViewCell = dgr.Cells("Column1")
            ' Compares the first Len(StrMFg) characters of Column1. Typing "AM" stops at the first
            ' row whose value starts with "AM". Empty text makes Mid return "", so the first row
            ' matches.
            If Mid(vcell.Value.ToString, 1, Len(StrMFg)) = StrMFg Then
                bFound = True
                DataGridView1.CurrentCell = vcell
                ' Scrolls so the matched row becomes the top visible row.
                DataGridView1.FirstDisplayedScrollingRowIndex = Me.DataGridView1.SelectedRows(0).Index
                Exit For
            End If
        Next

    End Sub

    Private Sub bClr3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClr3.Click
        ' Clearing the text fires TextChanged with an empty prefix, which jumps the grid back to
        ' its first row.
        txtJumpMfg.Text = ""
    End Sub
End Class
