''' <summary>
''' The CRC-32 of gzip (reflected polynomial 0xEDB88320, start and final XOR 0xFFFFFFFF) over an
''' image held as 16-bit words, each word taken low byte first.
''' </summary>
Public Class CRC_32
    ''' <summary>
    ''' Packs bytes into little-endian words; an odd last byte fills the low half of a last word.
    ''' </summary>
    Public Function ByteArrayTo16BitArray(bytes As Byte()) As UShort()
        Dim words((bytes.Length + 1) \ 2 - 1) As UShort
        For i = 0 To bytes.Length - 1
            words(i \ 2) = words(i \ 2) Or CUShort(CUInt(bytes(i)) << (8 * (i Mod 2)))
        Next
        Return words
    End Function

    ''' <summary>
    ''' The CRC of the first count words.
    ''' </summary>
    Public Function CRC32_GZIP(words As UShort(), count As Integer) As UInteger
        Dim value As UInteger = &HFFFFFFFFUI
        For i = 0 To 2 * count - 1
            value = value Xor ((CUInt(words(i \ 2)) >> (8 * (i Mod 2))) And &HFFUI)
            For bit = 1 To 8
                value = If((value And 1UI) = 1UI, (value >> 1) Xor &HEDB88320UI, value >> 1)
            Next
        Next
        Return value Xor &HFFFFFFFFUI
    End Function
End Class
