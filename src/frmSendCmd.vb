' Lets the user type up to two command lines, turns a line written as CHR(n) into that one
' character, joins the lines with a carriage return and hands the result to
' frmMainMenu.Send_CommPort. It then shows frmMainMenu.strRead as the response. After the Z
' command on listed models, or after the 49] command, it closes the main form's serial port.
' Pressing Enter in either line runs the same send routine as the button.
Imports System.IO.Ports 'needed for all SerialPort usage
Public Class frmSendCmd

    Private Sub btnSendOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendOK.Click
        If Me.txt1stLn.Text = "" Then Exit Sub  'send ok requires 1st line value

        Dim strToSend As String
        Dim intCHRdata As Integer

        ' Parsing takes the characters from position 5 up to the last one. For example, "CHR(27)"
        ' is 7 long, so Mid(text, 5, 2) gives "27" and Chr(27) is sent. If the number does not
        ' parse, the line is sent as typed.
        If InStr(Me.txt1stLn.Text, "CHR(") <> 0 AndAlso Len(Me.txt1stLn.Text) > 4 AndAlso _
            Integer.TryParse(Mid(Me.txt1stLn.Text, 5, Len(Me.txt1stLn.Text) - 5), intCHRdata) Then
            strToSend = Chr(intCHRdata)
        Else
            strToSend = Me.txt1stLn.Text
        End If
        ' The second line is only appended when it is filled in, with vbCr between the two lines.
        If Me.txt2ndLn.Text <> "" Then 'added comm and sent off
            If InStr(Me.txt2ndLn.Text, "CHR(") <> 0 AndAlso Len(Me.txt2ndLn.Text) > 4 AndAlso _
                Integer.TryParse(Mid(Me.txt2ndLn.Text, 5, Len(Me.txt2ndLn.Text) - 5), intCHRdata) Then
                strToSend = strToSend & vbCr & Chr(intCHRdata)
            Else
                strToSend = strToSend & vbCr & Me.txt2ndLn.Text
            End If
        End If
        Dim strConnectType As String = "Short"
        ' A 77] command stops the send entirely, so nothing reaches the port.
        If InStr(Me.txt1stLn.Text, "77]") <> 0 OrElse InStr(Me.txt2ndLn.Text, "77]") <> 0 Then
            MsgBox("Using 77] to switch to parallel port is no required." & vbCrLf & _
                "Simply select the desired LPT from the Main Menu then click Make Connection.", CriticalOKOnly, "Use Main Menu Port Selection")
            Return
        End If

        ' The Long connect type comes from the main menu's checkbox, not from this form.
        If frmMainMenu.chkLRead.Checked Then strConnectType = "Long"

        frmMainMenu.Send_CommPort(strToSend, strConnectType)

        ' Send_CommPort is expected to leave the reply in frmMainMenu.strRead, which is read right
        ' after the call returns.
        Me.txtResponse.Text = Format_for_TextDisplay(frmMainMenu.strRead)
        ' Each run of 25 spaces in the displayed reply collapses to a single space.
        Me.txtResponse.Text = Me.txtResponse.Text.Replace("                         ", " ")
        Beep2() 'small different beep sound idiom

        'Disconnect from SerialPort after sending Z
        If strToSend = "Z" Then
            ' These four model codes are handled the same way as any model whose name contains
            ' "Pak".
            If strModel = "201" OrElse strModel = "212" OrElse strModel = "280" OrElse strModel = "288" Then
                If frmMainMenu.SerialPort1.IsOpen Then frmMainMenu.SerialPort1.Close()
            End If
            ' InStr returns 0 when there is no match, so any position found counts as True here.
            If InStr(strModel, "Pak") Then 'Pak models
                If frmMainMenu.SerialPort1.IsOpen Then frmMainMenu.SerialPort1.Close() 'no need to keep open
            End If
        End If

        'process special UniFamily Remote Command result here
        If InStr(strToSend, "49]") Then
            'important to close .NET Serial Port first
            'before entering terminal mode on same physical serial connector!
            frmMainMenu.SerialPort1.Close() 'port not needed in terminal mode
            ' This form closes after the message is shown, with the port already released.
            MsgBox("Switched to Terminal Mode!" & vbCrLf & _
                "Open terminal application configured for" & vbCrLf & _
                "same COM port and Baud rate as PL2260+." & vbCrLf & vbCrLf & _
                "To return to PL2260+..." & vbCrLf & _
                "a. Use terminal 'Remote control' command," & vbCrLf & _
                "b. Make terminal app relinquish COM port (exit the app?), and" & vbCrLf & _
                "c. Depending on changes made during terminal operation," & vbCrLf & _
                "   may need to reuse PL2260+ 'Make/Test Connection' button.", _
                InfoOKOnly, "Terminal Operation")
            Me.Close()
        End If

        ' Focus goes back to the first line so another command can be typed at once.
        Me.txt1stLn.Select() 'ready for next txt1stLn input

    End Sub

    Private Sub frmSendCmd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strTrue As String = ""
        Dim strFalse As String = ""
        Dim instructions As String = "Type up to 2 command lines below to send to" & vbCrLf & _
            "programmer. Leave 2nd line blank if not needed." & vbCrLf & vbCrLf & _
            "Chr(27) for Escape character." & vbCrLf & _
            "    (Use ASCII code for other control characters)"
        'UniFamily Remote Command Tips
        If bUniFamily Then
            ' The UniFamily tips are only added to the directions when bUniFamily is set.
            instructions &= vbCrLf & "UniFamily Remote Command Tips..."
            instructions &= vbCrLf & "49] Transfer control to Terminal on same physical" & vbCrLf & _
                "    serial connector." & vbCrLf & _
                "    (Method to return to PL2260+ will be explained.)"

            instructions &= vbCrLf & "60] Get number of Sectors in selected device." & vbCrLf & _
                "    (Decimal number in Response field below)"

            instructions &= vbCrLf & "71] Erase an E-Erasable device in socket."
        End If
        txtDirections.Text = instructions

        ' Both lines start empty each time the form loads, so no earlier command is resent.
        txt2ndLn.Text = ""
        txt1stLn.Text = ""
        txt1stLn.Select() 'start cursor here

    End Sub

    Private Sub txt1stLn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt1stLn.KeyPress
        If e.KeyChar = Chr(13) Then 'Enter key sender equivalent
            ' Marking the key as handled stops the Enter character from reaching the textbox.
            e.Handled = True  'ignore Enter keypress
            ' Nothing is passed for both arguments because the send routine never reads them.
            btnSendOK_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txt2ndLn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt2ndLn.KeyPress
        If e.KeyChar = Chr(13) Then 'Enter key sender equivalent
            e.Handled = True  'ignore Enter keypress
            ' The second line shares the first line's Enter behaviour, sending both lines
            ' together.
            btnSendOK_Click(Nothing, Nothing)
        End If
    End Sub

End Class
