''' <summary>
''' The frame check of RS232Agent: CRC-16/MODBUS (reflected polynomial 0xA001, start 0xFFFF),
''' returned low byte first. A Read of 0x200F02 checks 20 0F 02 01 00 as 06 83.
''' </summary>
Public Class RS232_CRC
    Public Shared Function CRC(data As Byte(), offset As Integer, count As Integer) As Byte()
        Dim value As UInteger = &HFFFFUI
        For i = offset To offset + count - 1
            value = value Xor data(i)
            For bit = 1 To 8
                value = If((value And 1UI) = 1UI, (value >> 1) Xor &HA001UI, value >> 1)
            Next
        Next
        Return {CByte(value And &HFFUI), CByte(value >> 8)}
    End Function
End Class
