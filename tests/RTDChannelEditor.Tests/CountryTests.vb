''' <summary>
''' Checks that the shared country table maps frequencies to channel numbers for whichever country
''' was loaded last, and that a channel's frequency text follows that table.
''' </summary>
Public Class CountryTests

    <Fact>
    Public Sub LoadCountry_GivesChannelNumbersOfThatCountry()
        Assert.True(CountryChannelTable.LoadCountry(CountriesEnum.ITALY))
        Assert.Equal(5, CountryChannelTable.LookupChannelNumber(177500000))
        Assert.Equal(69, CountryChannelTable.LookupChannelNumber(858000000))
        ' 474500000 is not in the Italian table, so the lookup gives -1.
        Assert.Equal(-1, CountryChannelTable.LookupChannelNumber(474500000))
        ' The title line "Channel Frequency Spare" is not three integers and adds no record.
        Assert.Equal(-1, CountryChannelTable.LookupChannelNumber(0))

        Assert.True(CountryChannelTable.LoadCountry(CountriesEnum.AUSTRALIA))
        ' The same frequency is channel 5 in Italy and 6 in Australia.
        Assert.Equal(6, CountryChannelTable.LookupChannelNumber(177500000))
    End Sub

    <Fact>
    Public Sub FrequencyText_FollowsTheLoadedCountry()
        CountryChannelTable.LoadCountry(CountriesEnum.ITALY)
        Dim channel As Channel = Load(Record(1, "Rai 1", 177500000, 10))(0)

        Assert.StartsWith("177", channel.FrequencyFormatted)
        Assert.EndsWith(" MHz (CH 5)", channel.FrequencyFormatted)
        ' The loaded channel is unchanged, yet its text changes, so FrequencyFormatted consults
        ' the table at each read.
        CountryChannelTable.LoadCountry(CountriesEnum.AUSTRALIA)
        Assert.EndsWith(" MHz (CH 6)", channel.FrequencyFormatted)
        Assert.Equal(2S, channel.VideoFormat)
    End Sub

End Class
