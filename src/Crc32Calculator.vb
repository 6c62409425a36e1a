''' <summary>
''' Computes a 32-bit CRC most-significant-bit first with polynomial 0x04C11DB7, starting from all
''' ones, with no bit reflection and no final XOR. UpdateCrc folds one byte into a running value,
''' and ComputeCrc32 chains it across an array.
''' </summary>
Friend NotInheritable Class Crc32Calculator

    Private Const Poly As UInteger = &H4C11DB7UI

    Public Shared Function ComputeCrc32(abyData As Byte()) As UInteger
        Dim crc As UInteger = &HFFFFFFFFUI
        For Each dataByte As Byte In abyData
            crc = UpdateCrc(dataByte, crc)
        Next
        Return crc
    End Function

    Public Shared Function UpdateCrc(octet As Byte, crc As UInteger) As UInteger
        Dim i As Integer = 7
        While i >= 0
            ' If high bit set, start by shifting crc and XOR with polynomial
            If Not ((octet And (1 << i)) > 0) = ((crc And &H80000000) > 0) Then
                crc = crc << 1 Xor Poly
            Else
                ' Else shift
                crc = crc << 1
            End If
            i -= 1
        End While
        Return crc
    End Function
End Class
