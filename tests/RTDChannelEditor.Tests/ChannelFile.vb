' The country table is shared by every channel, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Builds channel list files the way the receiver writes them: 8-byte header, 544-byte records,
''' 4-byte trailer.
''' </summary>
Friend Module ChannelFile
    Public Const Signature As Integer = &HFF000004
    Public Const RecordSize As Integer = 544

    ''' <summary>
    ''' PCR PID is pid, video PID pid + 1 with stream type 2, and one audio stream pid + 2 "ita".
    ''' An empty name is stored with length 0.
    ''' </summary>
    Public Function Record(number As Short, name As String, frequency As Integer, Optional pid As Short = 0) As Byte()
        Dim data(RecordSize - 1) As Byte
        BitConverter.GetBytes(number).CopyTo(data, 0)
        If name.Length > 0 Then
            BitConverter.GetBytes(name.Length + 1).CopyTo(data, 4)
            Text.Encoding.ASCII.GetBytes(name).CopyTo(data, 8)
        End If
        BitConverter.GetBytes(frequency).CopyTo(data, 48)
        If pid <> 0 Then
            BitConverter.GetBytes(pid).CopyTo(data, 116)
            BitConverter.GetBytes(CShort(pid + 1)).CopyTo(data, 124)
            BitConverter.GetBytes(CShort(2)).CopyTo(data, 126)
            BitConverter.GetBytes(CShort(pid + 2)).CopyTo(data, 200)
            Text.Encoding.ASCII.GetBytes("ita").CopyTo(data, 204)
        End If
        Return data
    End Function

    Public Function FileBytes(count As Integer, ParamArray records()() As Byte) As Byte()
        Dim stream As New MemoryStream()
        stream.Write(BitConverter.GetBytes(Signature), 0, 4)
        stream.Write(BitConverter.GetBytes(count), 0, 4)
        For Each data As Byte() In records
            stream.Write(data, 0, data.Length)
        Next
        stream.Write(New Byte(3) {}, 0, 4)
        Return stream.ToArray()
    End Function

    Public Function Names(list As ChannelList) As String
        Return String.Join("", list.Select(Function(c) c.Name))
    End Function

    Public Function Load(ParamArray records()() As Byte) As ChannelList
        Dim list As New ChannelList()
        Assert.True(list.LoadFromStream(New MemoryStream(FileBytes(records.Length, records))))
        Return list
    End Function
End Module
