''' <summary>
''' Maps the part number typed into the main menu to a RAM start address and a block size, both as
''' hex text, for six part-number strings (87C66 and 87C66-0 share one pair). DelConfigforFord sends
''' the pair to the device over the comm port, with the start ending in "&lt;" and the size ending
''' in ";". ParamsForFord stores the same pairs in strFordRAMStart and strFordBlkSize instead of
''' sending them. An unlisted part number sends nothing and leaves the stored values as they were,
''' so both tables must list the same pairs.
''' </summary>
Module Mod_FORD_ICs
    Public Sub DelConfigforFord()
        Dim strCmdFord As String = ""
        Dim strFord As String = frmMainMenu.txtPartNumber.Text
        ' Matching is exact and case-sensitive, so text with a trailing space or in lower case
        ' falls through every branch and no command is sent.
        If strFord = "8762-0" Then
            strCmdFord = "2000<" 'START OF RAM
            frmMainMenu.Send_CommPort(strCmdFord, "Short")
            ' Send_CommPort reports its outcome through the shared strCmdStatus, so checking it
            ' after each send keeps the block size from going out once the start address has
            ' failed.
            If strCmdStatus = "Fail" Then Exit Sub
            strCmdFord = "4000;" 'BLK SIZE RAM
            frmMainMenu.Send_CommPort(strCmdFord, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
        ElseIf strFord = "8762-1" Then
            ' Example: a start of 6000 plus a size of 4000 hex gives A000, which is the start sent
            ' for 8763-1.
            strCmdFord = "6000<"
            frmMainMenu.Send_CommPort(strCmdFord, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
            strCmdFord = "4000;"
            frmMainMenu.Send_CommPort(strCmdFord, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
        ElseIf strFord = "8763-0" Then
            strCmdFord = "2000<"
            frmMainMenu.Send_CommPort(strCmdFord, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
            strCmdFord = "8000;"
            frmMainMenu.Send_CommPort(strCmdFord, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
        ElseIf strFord = "8763-1" Then
            strCmdFord = "A000<"
            frmMainMenu.Send_CommPort(strCmdFord, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
            strCmdFord = "6000;"
            frmMainMenu.Send_CommPort(strCmdFord, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
        ElseIf strFord = "87C66" OrElse strFord = "87C66-0" Then
            '87C
            strCmdFord = "2000<"
            frmMainMenu.Send_CommPort(strCmdFord, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
            strCmdFord = "E000;"
            frmMainMenu.Send_CommPort(strCmdFord, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
        ElseIf strFord = "87F66" Then
            strCmdFord = "2000<"
            frmMainMenu.Send_CommPort(strCmdFord, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
            strCmdFord = "E000;"
            frmMainMenu.Send_CommPort(strCmdFord, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
        End If
    End Sub

    Public Sub ParamsForFord()
        Dim strFord As String = frmMainMenu.txtPartNumber.Text
        ' With no match, strFordRAMStart and strFordBlkSize keep whatever an earlier call or other
        ' code last set.
        If strFord = "8762-0" Then
            strFordRAMStart = "2000"
            strFordBlkSize = "4000"
        ElseIf strFord = "8762-1" Then
            strFordRAMStart = "6000"
            strFordBlkSize = "4000"
        ElseIf strFord = "8763-0" Then
            strFordRAMStart = "2000"
            strFordBlkSize = "8000"
        ElseIf strFord = "8763-1" Then
            strFordRAMStart = "A000"
            strFordBlkSize = "6000"
        ElseIf strFord = "87C66" OrElse strFord = "87C66-0" Then
            '87C
            strFordRAMStart = "2000"
            strFordBlkSize = "E000"
        ElseIf strFord = "87F66" Then
            strFordRAMStart = "2000"
            strFordBlkSize = "E000"
        End If
    End Sub

End Module
