''' <summary>
''' CRC-16/CCITT as XModem uses it: polynomial 0x1021, bits taken most significant first, no
''' final XOR. The start value is chosen on creation; XModem starts from zero.
''' </summary>
Public Class CRC16CCITT
    Public Enum InitialCRCValue As Integer
        Zeroes = 0
    End Enum

    Dim startwert As Integer

    Public Sub New(initialValue As InitialCRCValue)
        startwert = initialValue
    End Sub

    Public Function ComputeCheckSum(bytes As Byte()) As UShort
        Dim crc As Integer = startwert
        For Each b As Byte In bytes
            crc = crc Xor (CInt(b) << 8)
            For bit As Integer = 1 To 8
                If (crc And &H8000) <> 0 Then
                    crc = ((crc << 1) Xor &H1021) And &HFFFF
                Else
                    crc = (crc << 1) And &HFFFF
                End If
            Next
        Next
        Return CUShort(crc)
    End Function
End Class
