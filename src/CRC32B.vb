' Computes the CRC-32 of a byte array using a 256-entry table that the shared constructor builds
' once, with the polynomial 3988292384 (0xEDB88320) applied least-significant bit first.
Imports Microsoft.VisualBasic

Public Class Crc32B

    Private Shared table() As UInteger

    Shared Sub New()
        Dim polycrc32 As UInteger = 3988292384UI
        table = New UInteger(255) {}
        Dim currValue As UInteger = 0
        Dim i As UInteger = 0
        For i = CType(0, UInteger) To CType(table.Length - 1, UInteger)
            currValue = i
            For j As Integer = 8 To 1 Step -1
                If (currValue And 1UI) = 1 Then
                    currValue = CType(((currValue >> 1) Xor polycrc32), UInteger)
                Else
                    currValue >>= 1
                End If
            Next
            table(i) = currValue
        Next
    End Sub

    Public Shared Function ComputeChecksum(ByVal bytes As Byte()) As UInteger
        ' Starts all ones and is inverted on return, so an empty array returns 0.
        Dim crc32 As UInteger = UInteger.MaxValue
        Dim index As Byte = 0
        For i As Integer = 0 To bytes.Length - 1
            ' The low byte of the register XOR the input byte picks the table entry, which is then
            ' XORed into the register after it shifts right 8.
            index = CByte(((crc32) And &HFFUI) Xor bytes(i))
            crc32 = CType(((crc32 >> 8) Xor table(index)), UInteger)
        Next
        Return Not (crc32)
    End Function

End Class
