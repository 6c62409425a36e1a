''' <summary>
''' Exercises ChannelList editing: moving blocks by removing and inserting, name and number setters
''' that write into the raw record, binary serialization of channels for the clipboard, deletion,
''' paste and sorting through IBindingList. Most tests start from four records, A to D, numbered 1
''' to 4. IsModified is the state they all watch: a complete LoadFromStream clears it and each edit
''' sets it.
''' </summary>
Public Class EditingTests

    Private Shared Function FourChannels() As ChannelList
        Return Load(Record(1, "A", 0), Record(2, "B", 0), Record(3, "C", 0), Record(4, "D", 0))
    End Function

    <Fact>
    Public Sub MoveDownAndUp_KeepTheBlockTogether()
        Dim list As ChannelList = FourChannels()
        Dim items As Channel() = {list(1), list(2)}

        ' As frmMain moves the block starting at the topmost selected row.
        list.RemoveChannels(1, items.Length)
        ' Without B and C the list is AD, so inserting at 2 places them after D, giving ADBC.
        list.InsertChannels(2, items)
        Assert.Equal("ADBC", Names(list))

        list.RemoveChannels(2, items.Length)
        list.InsertChannels(1, items)
        Assert.Equal("ABCD", Names(list))

        ' The count runs past the end, so from index 3 only D is removed.
        list.RemoveChannels(3, 5)
        Assert.Equal("ABC", Names(list))
    End Sub

    <Fact>
    Public Sub SettingNumberOrName_WritesTheRecordAndMarksModified()
        Dim list As ChannelList = FourChannels()
        Dim channel As Channel = list(0)

        ' A name that is blank after trimming is ignored: the name stays "A" and nothing is marked
        ' modified.
        channel.Name = "   "
        Assert.Equal("A", channel.Name)
        Assert.False(list.IsModified)

        channel.Number = 7
        Assert.Equal(7S, BitConverter.ToInt16(channel._data, 0))
        Assert.True(list.IsModified)

        list.IsModified = False
        channel.Name = " Rai 1 "
        ' " Rai 1 " is trimmed to 5 characters; the stored length 6 also counts the terminating
        ' NUL, as Record writes it.
        Assert.Equal(6, BitConverter.ToInt32(channel._data, 4))
        Assert.Equal("Rai 1", channel.Name)
        Assert.True(list.IsModified)

        ' A name is cut to 32 bytes and never runs into the frequency; the length counts bytes.
        channel.Name = New String("x"c, 45)
        Assert.Equal(New String("x"c, 32), channel.Name)
        Assert.Equal(0, channel.Frequency)
        ' The accented letter must read back unchanged, which plain ASCII encoding could not do.
        channel.Name = "Rete Città"
        Assert.Equal("Rete Città", channel.Name)
    End Sub

    <Fact>
    Public Sub Clipboard_ChannelsSurviveSerializationAsSeparateRecords()
        Dim list As ChannelList = FourChannels()
        Dim formatter As New BinaryFormatter()
        Dim stream As New MemoryStream()

        formatter.Serialize(stream, New Channel() {list(1), list(2)})
        stream.Position = 0
        Dim pasted As Channel() = DirectCast(formatter.Deserialize(stream), Channel())

        Assert.Equal({"B", "C"}, pasted.Select(Function(c) c.Name))
        Assert.Equal(list(1)._data, pasted(0)._data)
        ' The bytes are equal but the array differs, so each pasted channel owns its own record.
        Assert.NotSame(list(1)._data, pasted(0)._data)

        list.InsertChannels(0, pasted)
        list.IsModified = False
        ' Renaming a pasted channel marks the list, so inserting it tied the channel to this list.
        pasted(1).Name = "Z"
        Assert.True(list.IsModified)
        Assert.Equal("BZABCD", Names(list))
    End Sub

    <Fact>
    Public Sub DeleteAndPaste_MarkModified_CompleteLoadClearsIt()
        Dim list As ChannelList = FourChannels()
        Dim channel As Channel = list(3)

        list.Remove(channel)
        Assert.True(list.IsModified)

        Assert.True(list.LoadFromStream(New MemoryStream(FileBytes(1, Record(1, "A", 0)))))
        Assert.False(list.IsModified)

        ' After the reload the list holds only A, and the removed channel is handed to this list
        ' before being inserted at 0, giving DA.
        channel._owner = list
        list.Insert(0, channel)
        Assert.True(list.IsModified)
        Assert.Equal("DA", Names(list))
    End Sub

    <Fact>
    Public Sub Sort_OrdersByColumnThenNumber_DescendingReverses()
        Dim list As ChannelList = Load(Record(3, "B", 0), Record(1, "B", 0), Record(2, "A", 0))
        Dim nameProperty As PropertyDescriptor = TypeDescriptor.GetProperties(GetType(Channel))("Name")

        DirectCast(list, IBindingList).ApplySort(nameProperty, ListSortDirection.Ascending)
        ' A (number 2) sorts first, then the two B's are ordered by number: 1, then 3.
        Assert.Equal(New Short() {2, 1, 3}, list.Select(Function(c) c.Number))

        DirectCast(list, IBindingList).ApplySort(nameProperty, ListSortDirection.Descending)
        ' Descending reverses the whole order, including the tie-break on number, giving 3, 1, 2.
        Assert.Equal(New Short() {3, 1, 2}, list.Select(Function(c) c.Number))
        Assert.True(list.IsModified)
    End Sub

End Class
