' Computes two 16-bit CRCs over a byte array, both shifting bits out least-significant first. A
' shared constructor builds a 256-entry lookup table once, and ComputeChecksum consumes it a byte
' at a time. ComputeCRC16B_X25 works bit by bit without the table, inverts the register at the
' start and the end, and byte-swaps its result.
Imports Microsoft.VisualBasic

Public Class CRC16

    Private Shared table() As UShort
    Private Shared CRC16SDLC_Table As UShort()

    ''' <summary>
    ''' Runs once before the class is first used, so the table is ready before any ComputeChecksum
    ''' call.
    ''' </summary>
    Shared Sub New()
        Dim crc16poly As UShort = 40961
        table = New UShort(255) {}
        Dim currValue As UShort = 0
        Dim i As UShort = 0
        For i = CType(0, UShort) To CType(table.Length - 1, UShort)
            currValue = i
            ' Each entry is its index shifted right eight times, XORing in the polynomial whenever
            ' the bit shifted out is 1.
            For j As Integer = 8 To 1 Step -1
                If (currValue And 1) = 1 Then
                    currValue = CType(CType((currValue >> 1), UShort) Xor crc16poly, UShort)
                Else
                    currValue >>= 1
                End If
            Next
            table(i) = currValue
        Next
    End Sub

    Public Shared Function ComputeChecksum(ByVal bytes As Byte()) As UShort
        ' Starts at 0 and has no final XOR, so an empty array returns 0.
        Dim crc16 As UShort = 0
        Dim i As Integer = 0
        Dim index As Byte = 0
        For i = 0 To bytes.Length - 1
            ' The low byte of the register XOR the input byte selects the entry; the register then
            ' shifts right 8 and absorbs that entry.
            index = CType(((crc16 And &HFFUS) Xor bytes(i)), Byte)
            crc16 = CType(CType((crc16 >> 8), UShort) Xor table(index), UShort)
        Next
        Return crc16
    End Function

    ' *****************************************************
    ' * Compute_CRC16B  (CRC-16-CCITT)
    ' *
    ' * To calculate CRC of all the data and returns a
    ' * 16bit CRC value (0 through 65535 )
    ' *
    ' *****************************************************

    Public Shared Function ComputeCRC16B_X25(ByVal bytes() As Byte) As UShort

        ' Starts all ones and is XORed with FFFF after the loop, so an empty array gives FFFF XOR
        ' FFFF = 0.
        Dim CRC_Reg As UShort = &HFFFFUS

        For Each next_byte As Byte In bytes

            CRC_Reg = CType((CRC_Reg Xor next_byte), UShort)

            For i As Integer = 0 To 7
                If (CRC_Reg And &H1US) <> 0 Then
                    CRC_Reg = CType((CRC_Reg >> 1 Xor &H8408), UShort)
                Else
                    CRC_Reg = CType(CRC_Reg >> 1, UShort)
                End If
            Next i
        Next next_byte

        CRC_Reg = CType(CRC_Reg Xor &HFFFFUS, UShort)

        ' Swaps the two bytes of the result; for example, 0x1234 becomes 0x3412, because the left
        ' shift drops the high byte when cast to UShort.
        Return CType((CType(CType((CRC_Reg << 8), UShort) Or CRC_Reg >> 8, UShort)), UShort)

    End Function


End Class
