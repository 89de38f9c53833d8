''' <summary>
''' Shows text sent to and received from a device in two rich text boxes, lets the user change the
''' serial read timeout, and copies a side-by-side log to the clipboard. On load, the default
''' timeout in strSerPortTimeout is shown in seconds, and the last entered value is restored from
''' strSavedTimeOutSetting. Each edit of the timeout box is written back to that setting. Scrolling
''' the send box moves the receive box to the same position so the rows stay aligned.
''' </summary>
Public Class frmSerMon

    Private Sub frmSerMon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterToScreen()
        Dim strTime As String
        Dim strMsg As String
        ' strSerPortTimeout holds milliseconds, so "2500" is shown as 2.5 seconds.
        strTime = CStr(CInt(strSerPortTimeout) / 1000)
        strMsg = "Use to increase (or reduce) Read Timeout from " & strTime & " secs default."
        lblTimeout.Text = strMsg
        Label5.Text = "Timeout (seconds). Leave blank for" & vbCrLf & "PROMLink 2260 default of " & strTime & " secs default."
        mtxtSerReadTimeout.Text = strSavedTimeOutSetting
    End Sub

    Private Sub btnClearMsgs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearMsgs.Click
        rtbReceive.Text = ""
        rtbSend.Text = ""
        Beep2()                 'indicate clear completed
    End Sub

    Private Sub mtxtSerReadTimeout_changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtxtSerReadTimeout.TextChanged
        ' Load sets the text before the form is shown, so edits made while hidden are not written
        ' back.
        If Not Visible Then
            Return
        End If
        strSavedTimeOutSetting = mtxtSerReadTimeout.Text
        Debug.Print(strSavedTimeOutSetting)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim X As Integer
        Dim i As Integer

        Dim sTemp As String
        Dim arrLines() As String
        Dim arrTemp(), arrTemp1() As String
        Dim LineCount, LineCount1 As Integer
        Dim sTempSend As String
        Dim sTempReceive As String

        Const intTaBarLen As Integer = 10

        sTempSend = ""
        sTempReceive = ""
        ' Every line or 24-character piece holds at least one character, so one slot per character
        ' plus spare slots is enough.
        ReDim arrTemp1(rtbSend.TextLength + intTaBarLen)
        ReDim arrTemp(rtbReceive.TextLength + intTaBarLen)
        sTemp = ""

        sTempReceive = rtbReceive.Text              'after clicking in textbox loses highlight - not selected
        sTempSend = rtbSend.Text

        'Put sent & received in array
        LineCount = 0
        ' process send text
        arrLines = sTempSend.Split(vbLf)
        For Each Line As String In arrLines
            arrTemp1(LineCount) = Line
            LineCount += 1
        Next
        ' LineCount now indexes the last item of the split, which is empty when the text ends with
        ' a line feed.
        LineCount -= 1


        LineCount1 = 0
        ' process receive text line lgth: 24 ltrs
        arrLines = sTempReceive.Split(vbLf)
        For Each Line As String In arrLines
            ' Received lines are cut into 24-character rows, so a 50-character line gives rows of
            ' 24, 24 and 2.
            Do While Len(Line) >= 24
                arrTemp(LineCount1) = Mid(Line, 1, 24)
                Line = Mid(Line, 25, Len(Line) - 24)
                LineCount1 += 1
            Loop
            If Len(Line) Then
                arrTemp(LineCount1) = Line
                LineCount1 += 1
            End If
        Next
        LineCount1 -= 1

        'extend shorter array to compare in for loop below
        If LineCount - 1 > LineCount1 Then
            ReDim Preserve arrTemp1(LineCount - 1)
            ReDim Preserve arrTemp(LineCount - 1)
            i = LineCount - 1
        Else
            ReDim Preserve arrTemp1(LineCount1)
            ReDim Preserve arrTemp(LineCount1)
            i = LineCount1
        End If

        sTemp = frmMainMenu.Text
        sTemp = Replace(sTemp, "Main Menu", "") & strModel & vbCrLf
        sTemp &= frmMainMenu.txtCompany.Text & " - " & frmMainMenu.txtPartNumber.Text & vbCrLf
        sTemp &= "ÏO Format " & frmMainMenu.txtIOFormat.Text & vbCrLf
        sTemp &= Now & vbCrLf & "LINE" & vbTab & "TO PRGMR " & vbTab & "FROM PRGMR"

        For X = 0 To i
            ' Short sent rows are padded to 8 characters so the received column lines up after the
            ' tab.
            If Len(arrTemp1(X)) < 8 Then arrTemp1(X) &= Space(8 - Len(arrTemp1(X)))
            ' Row numbers count down, so the first row gets i + 1 and the last gets 1.
            sTemp &= vbCrLf & i - X + 1 & vbTab & arrTemp1(X) & vbTab & arrTemp(X)
        Next
        My.Computer.Clipboard.SetText(sTemp)
        Beep2()
    End Sub


    ' implement scrollbars on second RTB
    Private Const WM_USER As Integer = &H400
    ''' <summary>
    ''' These are the rich edit messages for getting and setting the scroll position.
    ''' </summary>
    Private Const EM_GETSCROLLPOS As Integer = WM_USER + 221
    Private Const EM_SETSCROLLPOS As Integer = WM_USER + 222

    Public Declare Ansi Function SendMessage Lib "user32.dll" Alias "SendMessageW" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByRef lParam As Point) As Integer

    ''' <summary>
    ''' Syncing only runs one way; scrolling the receive box does not move the send box.
    ''' </summary>
    Private Sub rtbSend_VScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbSend.VScroll
        Dim p As Point
        ' Load point structure with current scroll position
        SendMessage(rtbSend.Handle, EM_GETSCROLLPOS, 0, p)
        ' Use that point to update the scroll position of the second RichTextBox
        SendMessage(rtbReceive.Handle, EM_SETSCROLLPOS, 0, p)
    End Sub

End Class
