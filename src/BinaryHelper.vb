''' <summary>
''' Reads and writes little-endian values and text at byte offsets of a record.
''' </summary>
Friend NotInheritable Class BinaryHelper

    Private Sub New()
    End Sub

    Public Shared Function ReadInt16(data() As Byte, offset As Integer) As Short
        Return BitConverter.ToInt16(data, offset)
    End Function

    Public Shared Sub WriteInt16(data() As Byte, offset As Integer, value As Short)
        Array.Copy(BitConverter.GetBytes(value), 0, data, offset, 2)
    End Sub

    Public Shared Function ReadInt32(data() As Byte, offset As Integer) As Integer
        Return BitConverter.ToInt32(data, offset)
    End Function

    Public Shared Sub WriteInt32(data() As Byte, offset As Integer, value As Integer)
        Array.Copy(BitConverter.GetBytes(value), 0, data, offset, 4)
    End Sub

    ''' <summary>
    ''' Trailing NULs are dropped, so an all-zero field gives an empty string.
    ''' </summary>
    Public Shared Function ReadAsciiString(data() As Byte, offset As Integer, length As Integer) As String
        Return System.Text.Encoding.ASCII.GetString(data, offset, length).TrimEnd(Chr(0))
    End Function

    ''' <summary>
    ''' Two hex digits a byte, separated by spaces.
    ''' </summary>
    Public Shared Function DumpHex(data() As Byte) As String
        Return BitConverter.ToString(data).Replace("-", " ")
    End Function

End Class
