' Switches the serial link between 9600 and 19200 baud, and logs each exchange to the frmSerMon
' send and receive boxes, newest entry on top. Only runs for a serial port with bUniFamily set. It
' sends Chr(27), sends a rate command twice at the old rate, and reads the reply. It then moves
' SerialPort1 to the new rate and sends "X" to check the link. It jumps back to GetAB while the
' port rate differs from the rate it started at.
Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    Private Sub AutoBaudChange()
        Dim StringToSend As String = ""
        Dim WasBusy As Boolean
        Dim i As Integer
        Dim Retstr As String
        Dim bytesReceived As Integer
        Dim OldBaudRate As Integer
        ' A parallel port has no baud rate, so nothing is sent.
        If bLPTport Then Exit Sub
        If bUniFamily Then
            ' Saved so the loop at the end can compare the port's final rate with its starting
            ' rate.
            OldBaudRate = SerialPort1.BaudRate
            frmSerMon.rtbSend.Text = Esc & vbCrLf & frmSerMon.rtbSend.Text
            frmSerMon.rtbReceive.Text = "-" & vbCrLf & frmSerMon.rtbReceive.Text
            ' Chr(27) is the ASCII escape character, and the monitor shows it as Esc.
            SerialPort1.Write(Chr(27))
            Application.DoEvents()
            wait(200)
            bytesReceived = 0
            Retstr = ""
GetAB:
            If rbtBaud19200.Checked Then
                ' The command goes out at 9600, and the port switches to 19200 only after the
                ' reply is read.
                SerialPort1.BaudRate = 9600
                StringToSend = "1704]" & vbCr
                SerialPort1.Write(StringToSend)
                wait(200)
                StringToSend = "1704]" & vbCr
                SerialPort1.Write(StringToSend)
                wait(200)
                ' Sampled once after the waits, so bytes that arrive later stay buffered for the
                ' read after "X".
                bytesReceived = SerialPort1.BytesToRead
                If bytesReceived <> 0 Then
                    For i = 1 To bytesReceived
                        ' ReadByte returns an Integer, so each byte is turned back into its
                        ' character before it is appended.
                        Retstr = Retstr & Chr(SerialPort1.ReadByte)
                    Next
                End If
                ' Retstr is replaced, so any earlier text in it is dropped.
                If bytesReceived = 0 Then
                    Retstr = "No Response"
                End If
                frmSerMon.rtbSend.Text = Format_for_TextDisplay(StringToSend) & vbCrLf & frmSerMon.rtbSend.Text
                frmSerMon.rtbReceive.Text = Format_for_TextDisplay(Retstr) & vbCrLf & frmSerMon.rtbReceive.Text
                SerialPort1.BaudRate = 19200
                StringToSend = "X" & vbCr

                SerialPort1.Write(StringToSend)
            ElseIf rbtBaud9600.Checked Then
                ' Mirror of the 19200 branch: the command goes out at 19200, and the port then
                ' drops to 9600.
                SerialPort1.BaudRate = 19200
                StringToSend = "1604]" & vbCr
                SerialPort1.Write(StringToSend)
                wait(200)
                StringToSend = "1604]" & vbCr
                SerialPort1.Write(StringToSend)
                wait(200)
                bytesReceived = SerialPort1.BytesToRead
                If bytesReceived <> 0 Then
                    For i = 1 To bytesReceived
                        Retstr = Retstr & Chr(SerialPort1.ReadByte)
                    Next
                End If

                If bytesReceived = 0 Then
                    Retstr = "No Response"
                End If
                frmSerMon.rtbSend.Text = Format_for_TextDisplay(StringToSend) & vbCrLf & frmSerMon.rtbSend.Text
                frmSerMon.rtbReceive.Text = Format_for_TextDisplay(Retstr) & vbCrLf & frmSerMon.rtbReceive.Text
                SerialPort1.BaudRate = 9600
                StringToSend = "X" & vbCr
                SerialPort1.Write(StringToSend)
            End If
            frmSerMon.rtbSend.Text = Format_for_TextDisplay(StringToSend) & vbCrLf & frmSerMon.rtbSend.Text
            frmSerMon.rtbReceive.Text = Format_for_TextDisplay(Retstr) & vbCrLf & frmSerMon.rtbReceive.Text
            StringToSend = "X" & vbCr
            SerialPort1.Write(StringToSend)
            wait(200)
            ' Retstr is not cleared, so this reply is appended to the earlier text before it is
            ' logged.
            bytesReceived = SerialPort1.BytesToRead
            If bytesReceived <> 0 Then
                For i = 1 To bytesReceived
                    Retstr = Retstr & Chr(SerialPort1.ReadByte)
                Next
            End If
            frmSerMon.rtbSend.Text = Format_for_TextDisplay(StringToSend) & vbCrLf & frmSerMon.rtbSend.Text
            frmSerMon.rtbReceive.Text = Format_for_TextDisplay(Retstr) & vbCrLf & frmSerMon.rtbReceive.Text
            ' If neither rate is checked, the rate stays the same and the method falls through.
            If SerialPort1.BaudRate <> OldBaudRate Then GoTo GetAB
        End If
        Application.DoEvents()
    End Sub
End Class
