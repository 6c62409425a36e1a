''' <summary>
''' Checks how ChannelList reads, saves, exports and counts errors, using files built byte by byte
''' with Record, FileBytes and Load. Each test builds records, wraps them in a header and trailer,
''' and then inspects either the list or the bytes it writes. The export test loads the Italian
''' country table first, because that shared table fills the Channel column.
''' </summary>
Public Class ChannelListFileTests

    <Fact>
    Public Sub Open_ReadsHeaderAndRecords()
        ' The second record gets pid 20, so its PCR, video and audio PIDs must read back as 20, 21
        ' and 22 with language "ita".
        Dim list As ChannelList = Load(Record(1, "Rai 1", 177500000, 10), Record(2, "Rai 2", 474000000, 20))

        Assert.Equal(2, list.Count)
        Assert.False(list.IsModified)
        Assert.Equal(New Short() {1, 2}, {list(0).Number, list(1).Number})
        Assert.Equal({"Rai 1", "Rai 2"}, {list(0).Name, list(1).Name})
        Assert.Equal(474000000, list(1).Frequency)
        Assert.Equal(20S, list(1).PcrPID)
        Assert.Equal(21S, list(1).VideoPID)
        Assert.Equal("22 (ita)", list(1).AudioPIDs)
    End Sub

    <Fact>
    Public Sub Save_SortsByNumberAndAppendsMpeg2Crc()
        ' The records are stored out of order, so saving must put number 1 at offset 8 and number
        ' 2 at 8 + 544.
        Dim list As ChannelList = Load(Record(2, "Two", 0), Record(1, "One", 0))
        Dim stream As New MemoryStream()

        Assert.True(list.SaveToStream(stream))

        Dim saved As Byte() = stream.ToArray()
        Dim body As Byte() = saved.Take(saved.Length - 4).ToArray()
        ' The expected length is 8 + 2 * 544 + 4 = 1100 bytes.
        Assert.Equal(8 + 2 * RecordSize + 4, saved.Length)
        Assert.Equal(Signature, BitConverter.ToInt32(saved, 0))
        Assert.Equal(2, BitConverter.ToInt32(saved, 4))
        Assert.Equal(1S, BitConverter.ToInt16(saved, 8))
        Assert.Equal(2S, BitConverter.ToInt16(saved, 8 + RecordSize))
        ' CRC-32/MPEG-2 check value of "123456789".
        Assert.Equal(&H376E6E7UI, Crc32Calculator.ComputeCrc32(Text.Encoding.ASCII.GetBytes("123456789")))
        Assert.Equal(Crc32Calculator.ComputeCrc32(body), BitConverter.ToUInt32(saved, saved.Length - 4))
        Assert.False(list.IsModified)
    End Sub

    <Fact>
    Public Sub Open_TruncatedFileLoadsNothing()
        Dim list As New ChannelList()

        ' The header claims 1000 records but only one follows, so the load fails, the list stays
        ' empty and IsModified is True.
        Assert.False(list.LoadFromStream(New MemoryStream(FileBytes(1000, Record(1, "One", 0)))))
        Assert.Empty(list)
        Assert.True(list.IsModified)
    End Sub

    <Fact>
    Public Sub Export_WritesTitleAndOneDelimitedLinePerChannel()
        CountryChannelTable.LoadCountry(CountriesEnum.ITALY)
        Dim list As ChannelList = Load(Record(1, "Rai 1", 177500000, 10), Record(2, "Rai 2", 474000000))
        Dim path As String = IO.Path.GetTempFileName()

        Assert.True(list.ExportText(path, vbTab))

        ' Names and audio text are quoted but numbers are not; the Italian table gives channel 5
        ' for 177500000 and 21 for 474000000.
        Assert.Equal({"Number" & vbTab & "Name" & vbTab & "Channel" & vbTab & "Frequency" & vbTab & "VideoPID" & vbTab & "AudioPID",
                      "1" & vbTab & """Rai 1""" & vbTab & "5" & vbTab & "177500000" & vbTab & "11" & vbTab & """12 (ita)""",
                      "2" & vbTab & """Rai 2""" & vbTab & "21" & vbTab & "474000000" & vbTab & "0" & vbTab & """"""},
                     File.ReadAllLines(path))
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub CountChannelsWithErrors_CountsRecordsWithNoName()
        ' The empty name is stored with length 0, and counting errors also renames that record to
        ' "--RTD--".
        Dim list As ChannelList = Load(Record(1, "One", 0), Record(2, "", 0), Record(3, "Three", 0))

        Assert.Equal(1, list.CountChannelsWithErrors())
        Assert.Equal("--RTD--", list(1).Name)
    End Sub

End Class
