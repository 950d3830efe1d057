''' <summary>
''' The CRC-16 that NDS headers carry: start 0xFFFF, each byte xored in, then eight shifts right,
''' xoring 0xA001 whenever the bit shifted out was 1.
''' </summary>
Friend Module NdsCrc

    Friend Function Crc16(ByVal data() As Byte, ByVal start As Integer, ByVal length As Integer) As UShort
        Dim crc As Integer = &HFFFF
        For i As Integer = start To start + length - 1
            crc = crc Xor data(i)
            For bit As Integer = 1 To 8
                If (crc And 1) = 1 Then crc = (crc >> 1) Xor &HA001 Else crc = crc >> 1
            Next
        Next
        Return CUShort(crc)
    End Function

End Module
