' Shows the device list for one of four models by loading that model's CSV file into
' DataGridView1, with the list switchable through radio buttons in grpModel. The Load handler maps
' strModel to a file name and pre-selects the matching radio button, then attaches
' BR_Checkedchanged to every radio button. Because the buttons are checked before the handler is
' attached, the initial selection does not trigger a second load. Populate_Devices parses the
' file, reshapes several fields and adds one grid row per data line. Load then calls
' btnScaleGrids_Click to scale the grid columns.
Imports Microsoft.VisualBasic.FileIO
Partial Public Class frmUniFamICDetail
    Inherits System.Windows.Forms.Form

    Private Sub BR_Checkedchanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The handler is attached only to the radio buttons in grpModel, so sender is always a
        ' RadioButton.
        Dim rbChng As System.Windows.Forms.RadioButton = sender
        ' Switching buttons raises CheckedChanged on both the button being cleared and the one
        ' being set, so ignoring the cleared one reloads the grid only once per switch.
        If rbChng.Checked = False Then Exit Sub

        DataGridView2.Rows.Clear() 'in any case clear out previous details.

        If rbt2900.Checked Then
            strModelDetails = "2900"
            strFileName = "book2900.csv"
        End If
        If rbt3900.Checked Then
            strModelDetails = "3900"
            strFileName = "book3900.csv"
        End If
        If rbtAutoSite.Checked Then
            strModelDetails = "AutoSite"
            strFileName = "bookAutoSite.csv"
        End If
        If rbtUniSite.Checked Then
            strModelDetails = "UniSite"
            strFileName = "bookUniSite.csv"
        End If

        ' strModelDetails and strFileName keep their previous values if none of the four buttons
        ' is checked. Populate_Devices clears DataGridView1 itself.
        Call Populate_Devices(strModelDetails, strFileName)

    End Sub


    Private Sub frmUniFamICDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The Select Case below needs an exact, case-sensitive match on strModel; any other value
        ' shows an error, closes the form and skips the grid load.
        strModelDetails = strModel
        Dim strFileName As String
        Select Case strModel
            Case "2900" : strFileName = "book2900.csv" : rbt2900.Checked = True
            Case "3900" : strFileName = "book3900.csv" : rbt3900.Checked = True
            Case "UniSite" : strFileName = "bookUniSite.csv" : rbtUniSite.Checked = True
            Case "AutoSite" : strFileName = "bookAutoSite.csv" : rbtAutoSite.Checked = True
            Case Else : MsgBox("Not a UniFamily Model. Will Abort", CriticalOKOnly, "Not UniFamily Model") : Me.Close() : Exit Sub
        End Select

        ' BR_Checkedchanged has no Handles clause, so this AddHandler is its only connection to
        ' the buttons. It runs after the Select Case has checked a button, which keeps that check
        ' from reloading the grid.
        For Each ctrl As System.Windows.Forms.Control In grpModel.Controls
            If TypeOf ctrl Is System.Windows.Forms.RadioButton Then
                Dim ckd As System.Windows.Forms.RadioButton = ctrl
                'IDK why - but WITH OUT THE NEXT LINE - the _CheckChanged event does NOT Fire
                AddHandler ckd.CheckedChanged, AddressOf BR_Checkedchanged
            End If
        Next

        Populate_Devices(strModelDetails, strFileName)


        'call the "SCALEgrids()" 
        txtColScale.Text = UFamilyColScale
        Try
            ' At the default scale of 100, a scale is fitted to the grid instead. The first
            ' scaling call comes before txtTotalColWidths and txtGridWidth are read. For example,
            ' a grid width of 800, column total of 900 and scroll bar of 17 give 800/917 = 0.87,
            ' and 100*0.87-1 = 86.
            If UFamilyColScale = 100 Then
                Call btnScaleGrids_Click(Nothing, Nothing)

                txtVScrollBarWidth.Text = System.Windows.Forms.SystemInformation.VerticalScrollBarWidth
                ' Converting a non-numeric text box value to Integer throws, and the Catch below
                ' reports the error in a message box.
                Dim TotWdth As Integer = txtTotalColWidths.Text
                Dim GrdWdth As Integer = txtGridWidth.Text
                Dim VsbWdth As Integer = System.Windows.Forms.SystemInformation.VerticalScrollBarWidth
                Dim DivRslt As Single = Math.Round(GrdWdth / (TotWdth + VsbWdth), 2)
                Dim NewCS As Integer = 100 * DivRslt - 1
                txtColScale.Text = NewCS

                Call btnScaleGrids_Click(Nothing, Nothing)
            End If

            ' This call runs for every scale value, so at scale 100 the grids are scaled three
            ' times.
            Call btnScaleGrids_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        frmMainMenu.Cursor = Cursors.Default

    End Sub

    Public Sub Populate_Devices(ByVal strModelDetails As String, ByVal strFilename As String)

        ' DataGridView2 is cleared only by BR_Checkedchanged, not here.
        DataGridView1.Rows.Clear()
        txtPleaseWait1.Visible = True
        Application.DoEvents() 'needed to prevent the FRM from redrawing in a "grey state".

        lblFileName.Text = "Source File: " & strFilename
        Dim I As Integer = 0  'total rows counter
        Dim J As Integer = 0 'starting at 0. "Fields" within a row Counter
        Dim TotalLines As Integer
        lblModel.Text = "Model: " & strModelDetails
        ' The file is read once here only to count its lines. The result sizes FoundArray, whose
        ' bounds are inclusive, giving TotalLines+1 rows of 9 fields. That is one row more than
        ' the data lines once the header is skipped. The path is used as given, so a bare name
        ' resolves against the current directory.
        TotalLines = IO.File.ReadAllLines(strFilename).Length
        Dim FoundArray(TotalLines, 8) As String
        Cursor = Cursors.WaitCursor
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFilename)
            MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String()
            ' The first record is treated as a header and never added to the grid.
            currentRow = MyReader.ReadFields() 'skip the header line
            'Loop through all fields in the file. 
            'If any lines are corrupt, report an error and continue parsing. 
            Do While Not MyReader.EndOfData
                Try
                    currentRow = MyReader.ReadFields()
                    'Loop through all fields in the current row 
                    For Each currentField As String In currentRow
                        FoundArray(I, J) = currentField
                        'Code that manipulates my DataGrid
                        If J = 0 Then 'ONLY when processing the FIRST column in a row, pad with leading zeros to five digits
                            ' Left-pads the first field to five characters. For example, "42"
                            ' gives intReps = 3 and becomes "00042".
                            Dim intReps As Integer = 5 - Len(FoundArray(I, 0))
                            FoundArray(I, 0) = StrDup(intReps, "0") & FoundArray(I, 0)
                        End If
                        ' Hyphens in the sixth field are shown as commas, so "1-2" becomes "1,2".
                        If J = 5 Then FoundArray(I, 5) = FoundArray(I, 5).Replace("-", ",")
                        If J = 7 Then '("ET:Mxxx" Instead of "(01-160)ET:Mxxx"
                            ' Only strips the label when it starts the field: "(ETI)ET:xyz"
                            ' becomes "(ETI)xyz" and "(CIC)CIC:xyz" becomes "(CIC)xyz".
                            If Mid(FoundArray(I, 7), 1, 8) = "(ETI)ET:" Then FoundArray(I, 7) = FoundArray(I, 7).Replace("(ETI)ET:", "(ETI)")
                            If Mid(FoundArray(I, 7), 1, 9) = "(CIC)CIC:" Then FoundArray(I, 7) = FoundArray(I, 7).Replace("(CIC)CIC:", "(CIC)")
                        End If

                        ' The file-name checks are exact string comparisons, so the caller must
                        ' pass one of the bare names set in Load or BR_Checkedchanged. Column 6
                        ' values that match none of the listed codes are left unchanged.
                        If strFilename = "book2900.csv" Then 'Revise Base Model for UniFamiliy 2900 series
                            If J = 6 Then
                                If FoundArray(I, 6) = "29BASE-0102" Then
                                    FoundArray(I, 6) = "DIP BASE (29BASE-0102)"
                                ElseIf FoundArray(I, 6) = "29BASE-0202" Then
                                    FoundArray(I, 6) = "PLCC MBOOK (29BASE-0202)"
                                ElseIf FoundArray(I, 6) = "29BASE-0203" Then
                                    FoundArray(I, 6) = "LCC MBOOK (29BASE-0203)"
                                ElseIf FoundArray(I, 6) = "29BASE-0301" Then
                                    FoundArray(I, 6) = "SOIC MBOOK (29BASE-0301)"
                                ElseIf FoundArray(I, 6) = "29BASE-9901" Then
                                    FoundArray(I, 6) = "PPI BASE (29BASE-9901)"
                                End If
                            End If
                        End If

                        If strFilename = "book3900.csv" Then 'Revise Base Model for UniFamiliy 3900 series
                            If J = 6 Then
                                If FoundArray(I, 6) = "39BASE-0101" Then
                                    FoundArray(I, 6) = "DIP BASE (39BASE-0101)"
                                ElseIf FoundArray(I, 6) = "39BASE-0201" Then
                                    FoundArray(I, 6) = "PLCC MatchBk (39BASE-0201)"
                                ElseIf FoundArray(I, 6) = "39BASE-0202" Then
                                    FoundArray(I, 6) = "LCC MatchBk (39BASE-0202)"
                                ElseIf FoundArray(I, 6) = "39BASE-0301" Then
                                    FoundArray(I, 6) = "SOIC MatchBk (39BASE-0301)"
                                ElseIf FoundArray(I, 6) = "39BASE-0401" Then
                                    FoundArray(I, 6) = "PGA BASE (39BASE-0401)"
                                ElseIf FoundArray(I, 6) = "39BASE-9901" Then
                                    FoundArray(I, 6) = "PPI BASE (39BASE-9901)"
                                End If

                            End If
                        End If
                        If strFilename = "bookUniSite.csv" Then 'Revise Base Model for UniFamiliy UniSite
                            If J = 6 Then
                                If FoundArray(I, 6) = "PINSITE PSBASE-9901" Then
                                    FoundArray(I, 6) = "PPI BASE (PSBASE-9901)"
                                ElseIf FoundArray(I, 6) = "PINSITE PSBASE-0402" Then
                                    FoundArray(I, 6) = "PGA BASE (PSBASE-0402)"
                                ElseIf FoundArray(I, 6) = "PINSITE PSBASE-0201" Then
                                    FoundArray(I, 6) = "PLCC MatchBk (PSBASE-0201)"
                                ElseIf FoundArray(I, 6) = "PINSITE PSBASE-0302" Then
                                    FoundArray(I, 6) = "SOIC MatchBk (PSBASE-0302)"
                                ElseIf FoundArray(I, 6) = "PINSITE PSBASE-0202" Then
                                    FoundArray(I, 6) = "LLC BASE (PSBASE-0202)"
                                End If
                            End If
                            ' Fields are visited in order, so field 6 of this row has already been
                            ' renamed. "PINSITE PSBASE-0402" becomes "PGA BASE (PSBASE-0402)", and
                            ' its field 7 is then forced to "N/A". An unrenamed field 6 that still
                            ' contains "SITE" gets "N/A" only when field 7 is empty.
                            If J = 7 Then 'Enhance UniSite display
                                If FoundArray(I, 6) = "PGA BASE (PSBASE-0402)" Then
                                    FoundArray(I, 7) = "N/A"
                                Else
                                    If InStr(FoundArray(I, 6), "SITE") <> 0 AndAlso FoundArray(I, 7) = "" Then
                                        FoundArray(I, 7) = "N/A"
                                    End If
                                End If

                            End If

                        End If 'If strFilename = "bookUniSite.csv" Then
                        J = J + 1
                    Next

                    ' The fourth field is passed as Int32, so it must parse as a whole number.
                    DataGridView1.Rows.Add(FoundArray(I, 0), FoundArray(I, 1), FoundArray(I, 2), Convert.ToInt32(FoundArray(I, 3)), FoundArray(I, 4), FoundArray(I, 5), FoundArray(I, 6), FoundArray(I, 7), FoundArray(I, 8))

                    ' J must restart at 0 so that the padding and field-specific edits apply to
                    ' the right columns of the next row.
                    J = 0 'Reset Field counter for processing next Row - i.e. to capture it's leading zeros if necessary
                    I = I + 1

                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try

            Loop
        End Using

        ' Shows the number of rows added using group separators, so 1234 is shown as "1,234" in
        ' cultures that use commas.
        txtCompleteQty.Text = I.ToString("N0")
        txtSrchMfg.Select()
        Cursor = Cursors.Default
        txtPleaseWait1.Visible = False
        Beep2()
    End Sub


End Class
