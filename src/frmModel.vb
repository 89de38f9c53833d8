''' <summary>
''' A dialog for picking a programmer model from two lists (DIO and others); OK writes the chosen
''' name into the main window's programmer text box, except for one model that opens its own window
''' instead. The two SelectedIndexChanged handlers refuse non-selectable entries and keep a
''' selection in only one list at a time, so OK normally sees a single pick. A second button maps
''' the selected model to one family bit, scans an error-definition text file for codes carrying
''' that bit, and copies a report of the matches to the clipboard.
''' </summary>
Public Class frmModel

    Private Sub lstModelsDIO_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstModelsDIO.DoubleClick
        ' Double-click acts as pressing OK; btnOK_Click never reads its sender or event arguments,
        ' so passing Nothing is harmless.
        btnOK_Click(Nothing, Nothing)
    End Sub

    Private Sub lstModelsOthers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstModelsOTHERS.DoubleClick
        btnOK_Click(Nothing, Nothing)
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click


        ' Both lists can be empty because the selection handlers clear any refused pick.
        If (lstModelsDIO.SelectedItem Is Nothing) AndAlso (lstModelsOTHERS.SelectedItem Is Nothing) Then
            Call Beep2()
            MsgBox("Programmer Model not selected!", CriticalOKOnly, "Select Device")
            Exit Sub
        End If

        ' The DIO list is tested first; a valid pick in either list clears the other, so at most
        ' one branch normally applies.
        If Not (lstModelsDIO.SelectedItem Is Nothing) Then
            strModel = CStr(lstModelsDIO.SelectedItem)
            ' Asterisks are stripped from the displayed text, so an item "X*" is stored as "X".
            strModel = Replace(strModel, "*", "")

        ElseIf CStr(lstModelsOTHERS.SelectedItem) = "E-H 4A" Then
            ' The 4A has a window of its own on the port chosen in the main window, whose model stays;
            ' with no port chosen it only beeps, as PreConnectionTests does.
            Me.Close()
            If frmMainMenu.lbxCOMMPort.SelectedItem Is Nothing Then Beep2() Else frm4A.Show()
            Exit Sub
        ElseIf Not (lstModelsOTHERS.SelectedItem Is Nothing) Then
            ' Two entries are stored under different internal names; every other entry is stored
            ' as listed, minus asterisks.
            If CStr(lstModelsOTHERS.SelectedItem) = "XPRO1-UM1" Then
                strModel = "LogDev-XPRO1_UM1"
            ElseIf CStr(lstModelsOTHERS.SelectedItem) = "XPRO1-GD32" Then
                strModel = "LogDev-XPRO1_GD32"
            Else : strModel = CStr(lstModelsOTHERS.SelectedItem)
            End If
            strModel = Replace(strModel, "*", "")
        End If


        ' The main window shows the result and a beep confirms before the dialog closes.
        frmMainMenu.txtProgrammer.Text = strModel
        Beep2()
        Me.Close()


    End Sub


    Private Sub lstModelsDIO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstModelsDIO.SelectedIndexChanged
        ' Entries that are empty or contain ":", "(" or "=" are refused by clearing the selection.
        ' Clearing re-raises this event with an empty item, which only clears again.
        If InStr(CStr(lstModelsDIO.SelectedItem), ":") Or CStr(lstModelsDIO.SelectedItem) = "" Or ((InStr(CStr(lstModelsDIO.SelectedItem), "(")) <> 0) Or ((InStr(CStr(lstModelsDIO.SelectedItem), "=")) <> 0) Then
            lstModelsDIO.SelectedItem = Nothing
            Exit Sub
        Else
            ' A valid pick clears the other list; its handler then sees an empty item and only
            ' resets itself.
            lstModelsOTHERS.SelectedItem = Nothing
        End If

    End Sub

    Private Sub lstModelsOTHERS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstModelsOTHERS.SelectedIndexChanged
        If InStr(CStr(lstModelsOTHERS.SelectedItem), ":") Or CStr(lstModelsOTHERS.SelectedItem) = "" Or ((InStr(CStr(lstModelsOTHERS.SelectedItem), "(")) <> 0) Or ((InStr(CStr(lstModelsOTHERS.SelectedItem), "=")) <> 0) Then
            lstModelsOTHERS.SelectedItem = Nothing
            Exit Sub
        Else
            lstModelsDIO.SelectedItem = Nothing
        End If

    End Sub

    Private Sub btnErrorCodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErrorCodes.Click
        ' The checkbox alone is enough, since it forces the Model 29 mask below.
        If lstModelsDIO.SelectedIndex = -1 And lstModelsOTHERS.SelectedIndex = -1 And chk29B.Checked = False Then
            MsgBox("No Model selected", CriticalOKOnly, "SELECT MODEL")
            Exit Sub
        End If

        Dim strModel As String = ""
        Dim strPrgMask As String = "" ' Define Programmer Family mask based on Prg. Model selected
        Dim lngModelMask As Integer = 0 ' ,ANDed value for mask. 
        Dim ErrFile As String = "PLERROR.STR"
        If lstModelsDIO.SelectedIndex <> -1 Then
            strModel = lstModelsDIO.SelectedItem
        Else
            strModel = lstModelsOTHERS.SelectedItem

        End If
        ' Stag3000 reads its own file; every other model reads OthersErr.STR.
        ErrFile = "OthersErr.STR"
        If strModel = "Stag3000" Then ErrFile = "StagErr.STR"
        ' Each family maps to one bit. strPrgMask holds the same value as hex text for the report.
        ' An unlisted model leaves the mask at 0, and then every entry matches, because anything
        ' And 0 equals 0.
        Select Case strModel
            Case "201"
                strPrgMask = "2000"
                lngModelMask = &H2000
            Case "212"
                strPrgMask = "80"
                lngModelMask = &H80
            Case "280"
                strPrgMask = "4000"
                lngModelMask = &H4000
            Case "288"
                strPrgMask = "20"
                lngModelMask = &H20
            Case "Model 60"
                strPrgMask = "1000"
                lngModelMask = &H1000
            Case "Series 1000", "PSX500/1000"
                strPrgMask = "40"
                lngModelMask = &H40

            Case "Series 22", "Series 22A+FORD"
                strPrgMask = "400"
                lngModelMask = &H400
            Case "GangPak"
                strPrgMask = "10"
                lngModelMask = &H10
            Case "LogicPak"
                strPrgMask = "8"
                lngModelMask = &H8
            Case "MOSPak", "Digelec804-5"
                strPrgMask = "4"
                lngModelMask = &H4

            Case "UniPak", "UniPak2", "UniPak2B", "Minato1890A"
                strPrgMask = "2"
                lngModelMask = &H2
            Case "Minato1866", "Stag3000"
                strPrgMask = "1"
                lngModelMask = &H1

            Case "2900", "3900", "AutoSite", "UniSite"
                strPrgMask = "8000"
                lngModelMask = &H8000
            Case "Model 120/121"
                strPrgMask = "200"
                lngModelMask = &H200
            Case "Model 19"
                strPrgMask = "800"
                lngModelMask = &H800
            Case "Model 29"
                strPrgMask = "100"
                lngModelMask = &H100
        End Select
        ' The checkbox overrides the list selection with the Model 29 bit.
        If chk29B.Checked = True Then
            strPrgMask = "100"
            lngModelMask = &H100
        End If
        Dim strTextErrFile As String = strModel & " - " & strPrgMask & " - " & ErrFile & " - " & Now & vbCrLf
        Dim strDataRd As String = ""
        Dim lngErrCode As Integer = 0
        Dim strHexErrCode As String = ""


        Dim objStreamReader As System.IO.StreamReader
        Try
            ' The relative file name resolves against the current working directory.
            objStreamReader = My.Computer.FileSystem.OpenTextFileReader(ErrFile)
        Catch ex As Exception
            MessageBox.Show(" Eerror occured but did not find the error definition file: PLERROR.STR." & vbCrLf & "Will abort.")
            Exit Sub
        End Try

        Try
        Do Until objStreamReader.EndOfStream
            strDataRd = objStreamReader.ReadLine
            ' Entry lines contain "|-". Text from "~" on is dropped. The description runs from
            ' character 4 to the first ".", and the hex code follows the dot. For example, "|- Bad
            ' chip.2005" yields "Bad chip" and "2005".
            If strDataRd.Contains("|-") Then
                If (InStr(strDataRd, "~")) <> 0 Then
                    strDataRd = Microsoft.VisualBasic.Left(strDataRd, (InStr(strDataRd, "~") - 1))
                    strDataRd = Trim(strDataRd)
                End If

                Dim strErrDscr As String
                Dim lngLndata As Integer = Len(strDataRd)
                Dim lngDot As Integer = InStr(strDataRd, ".")
                strErrDscr = Mid(strDataRd, 4, (lngDot - 4))
                Dim strHex As String = Microsoft.VisualBasic.Right(strDataRd, (lngLndata - lngDot))
                Dim lngErrVal As Integer = Convert.ToInt32(strHex, 16)
                ' An entry matches when all mask bits are set. With mask &H4, &H2005 And &H4
                ' equals &H4, so the code becomes &H2005 - &H4 = &H2001 and the report shows
                ' "(2005-4=2001)".
                Dim lngMaskVal As Integer = lngErrVal And lngModelMask
                If lngMaskVal = lngModelMask Then
                    lngErrCode = lngErrVal - lngModelMask
                    strHexErrCode = Hex(lngErrCode)
                    strTextErrFile = strTextErrFile & strErrDscr & " " & "(" & strHex & "-" & strPrgMask & "=" & strHexErrCode & ")" & vbCrLf
                    ' The line after a matching entry is read as its explanation and consumed
                    ' here, so it is never tested as an entry.
                    strTextErrFile = strTextErrFile & "  " & objStreamReader.ReadLine
                    strTextErrFile = strTextErrFile & vbCrLf
                End If
            End If
        Loop
        Finally
            objStreamReader.Close()
        End Try

        ' The report always holds at least the header line, even when nothing matched.
        My.Computer.Clipboard.SetText(strTextErrFile)
        Beep()

    End Sub
End Class
