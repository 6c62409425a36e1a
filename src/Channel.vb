''' <summary>
''' Wraps one channel record held as a raw byte array, and reads and writes its fields in place at
''' fixed offsets, mostly through BinaryHelper. The channel number is not stored in the record: it
''' is looked up from the frequency in the country table that CountryChannelTable has loaded, once
''' at construction and again whenever Frequency is set. Every setter flags the owning ChannelList
''' as modified, so _owner must be assigned before any setter runs. Serialization saves and restores
''' only the byte array. Reading Name also refreshes the error flag that HasErrors reports.
''' </summary>
<Serializable> _
Public Class Channel
    Implements System.Runtime.Serialization.ISerializable

    ' Constants ==================================================================================
    Const INDEX_OFFSET     As Integer = 0                  ' Int32
    Const NAME_LEN_OFFSET  As Integer = 4                  ' Int32
    ''' <summary>
    ''' The name bytes start at offset 8, after the index and length Int32 fields, so the frequency
    ''' field lands at 8 + 40 = 48.
    ''' </summary>
    Const NAME_OFFSET      As Integer = INDEX_OFFSET + 8   ' 44 string
    Const FREQUENCY_OFFSET As Integer = NAME_OFFSET + 40   ' kHz Int32
    ''' <summary>
    ''' The PCR PID sits at 48 + 68 = 116, the video PID at 124 and the video stream type at 126.
    ''' </summary>
    Const PCR_PID_OFFSET   As Integer = FREQUENCY_OFFSET + 68  ' Int16
    Const VIDEO_PID_OFFSET As Integer = PCR_PID_OFFSET + 8 ' Int16
    Const VIDEO_STREAM_TYPE_OFFSET  As Integer = VIDEO_PID_OFFSET + 2 ' Int16

    ''' <summary>
    ''' The 32 name bytes occupy offsets 8 to 39, and the setter also zeroes offset 40, which stays
    ''' below the frequency field at 48.
    ''' </summary>
    Const NAME_MAX_LEN     As Integer = 32
    ''' <summary>
    ''' This resolves to 116 + 84 = 200, and audio entry i starts at 200 + 8 * i, so the eight
    ''' entries cover offsets 200 to 263.
    ''' </summary>
    Friend Const AUDIO_PIDs_OFFSET As Integer =  PCR_PID_OFFSET + 84 ' 8 x Int16 (PID) + 8 x Int16 (0/255) 
    Friend Const AUDIO_INFO_DATA_LEN As Integer = 8 ' Int16 + Int16 (eg 0, 255) 
    Friend Const MAX_AUDIO_STREAMS As Integer = 8
    ' Members ====================================================================================
    Dim _audioStreams(MAX_AUDIO_STREAMS - 1) As PacketHeader

    ''' <summary>
    ''' The constructors never set this, yet every property setter dereferences it.
    ''' </summary>
    Friend _owner As ChannelList

    ''' <summary>
    ''' Every property reads and writes this array directly, and the constructor keeps the caller's
    ''' array reference, so edits show up in that array too.
    ''' </summary>
    Public _data() As Byte
    ''' <summary>
    ''' This is recomputed on each Name read or write, and HasErrors returns it.
    ''' </summary>
    Dim _hasErrors As Boolean = False
    ''' <summary>
    ''' This holds -1 when the frequency has no entry in the loaded country table.
    ''' </summary>
    Private _channelNumber As Integer = -1

    ' Constructor(s) =============================================================================
    Sub New(ByRef data() As Byte)
        m_initializeChannel(data)
    End Sub

    ' Constructor used by serialization
    Protected Sub New(info As System.Runtime.Serialization.SerializationInfo, _
                      context As System.Runtime.Serialization.StreamingContext)

        If info Is Nothing Then
            Throw New ArgumentNullException("info")
        End If

        ' The key must match the one that GetObjectData writes.
        m_initializeChannel(DirectCast(info.GetValue("channelData", GetType(Byte())), Byte()))
    End Sub

    ' Private Methods ============================================================================
    Private Sub m_initializeChannel(ByRef data() As Byte)
        _data = data
        For i As Integer = 0 To MAX_AUDIO_STREAMS - 1
            ' Each of the eight audio slots is built from the same record at its own 8-byte
            ' stride.
            _audioStreams(i) = New PacketHeader(data, AUDIO_PIDs_OFFSET + i * AUDIO_INFO_DATA_LEN)
        Next i

        ' This depends on CountryChannelTable.LoadCountry having run first; with an empty table
        ' every channel gets -1.
        m_calculateChannelNumber()
    End Sub

    Private Sub m_calculateChannelNumber()
        ' Calculate Channel Number
        _channelNumber = CountryChannelTable.LookupChannelNumber( Frequency )

        ' The value is discarded, but running the Name getter sets _hasErrors from the stored name
        ' length.
        Dim s As String = Name
    End Sub

    ' ISerializable Implementation ===============================================================
    Public Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializable.GetObjectData

        If info Is Nothing Then
            Throw New ArgumentNullException("info")
        End If

        ' Only the raw bytes are saved, so a deserialized channel has no owner until one is
        ' assigned.
        info.AddValue("channelData", _data, GetType(Byte()))
    End Sub

    ' Overrides ==================================================================================
    Public Overrides Function ToString() As String
        ' For example, record index 5 named News gives "5) News".
        Return String.Format("{0}) {1}", Me.Number, Me.Name)
    End Function

    ' Properties =================================================================================
    Public Property Number() As Short ' Int32
        Get
            Dim chNumber As Short
            Try
                ' If the read throws, for example because the array is shorter than 2 bytes, the
                ' getter returns -1.
                chNumber = BinaryHelper.ReadInt16(_data, INDEX_OFFSET)
            Catch ex As Exception
                ' Watch out for System.ArgumentOutOfRangeException Exceptions
                chNumber = -1
            End Try
            Return chNumber
        End Get
        Set(ByVal Value As Short)
            Call BinaryHelper.WriteInt16(_data, INDEX_OFFSET, Value)
            _owner.IsModified = True
        End Set
    End Property

    Public Property Name() As String ' 44
        Get
            Dim chName As String = String.Empty
            Try
                ' The stored length counts one extra byte beyond the text, so a stored 5 yields 4
                ' bytes of name; BitConverter uses the platform byte order, as the setter does.
                Dim nameLength As Int32 = BitConverter.ToInt32(_data, NAME_LEN_OFFSET)
                If nameLength > 0 Then
                    chName = System.Text.Encoding.UTF8.GetString(_data, NAME_OFFSET, nameLength - 1)
                    ' Chr(1) and "$" characters are removed before trimming.
                    chName = chName.Replace(Chr(1), String.Empty).Replace("$", String.Empty).Trim()
                    _hasErrors = False
                Else
                    ' A zero or negative length gives this placeholder text and marks the channel
                    ' as having errors.
                    chName = "--RTD--"
                    _hasErrors = True
                End If
            Catch ex As Exception
                ' After a failed read the getter returns an empty string, and _hasErrors keeps its
                ' previous value.
                ErrorReporter.ReportException(ex)
            End Try
            Return chName
        End Get
        Set(value As String)
            value = value.Trim()
            ' The stored length counts UTF-8 bytes, as the getter reads them back. The name is cut
            ' to NAME_MAX_LEN bytes so it cannot run into the frequency field.
            Dim chNameLength As Integer = System.Text.Encoding.UTF8.GetByteCount(value)
            ' Characters are dropped one at a time until the UTF-8 size fits; for example, 20
            ' two-byte characters (40 bytes) lose 4 and end at 32 bytes.
            Do While chNameLength > NAME_MAX_LEN
                value = value.Remove(value.Length - 1)
                chNameLength = System.Text.Encoding.UTF8.GetByteCount(value)
            Loop
            If (chNameLength = 0) Then
                ' An empty or all-space name leaves the record untouched and does not mark the
                ' owner modified.
                Return
            End If
            ' For example, "BBC" is 3 bytes and stores a length of 4, which the getter turns back
            ' into 3 bytes.
            Array.Copy(BitConverter.GetBytes(chNameLength + 1), 0, _data, NAME_LEN_OFFSET, 4)
            System.Text.Encoding.UTF8.GetBytes(value, 0, value.Length, _data, NAME_OFFSET)

            ' !!! IMPORTANT! Zero all remaining code
            For i As Integer = NAME_OFFSET + chNameLength To NAME_OFFSET + NAME_MAX_LEN
                ' For a 3-byte name this clears offsets 11 through 40 inclusive, which also
                ' supplies the extra byte that the stored length counts.
                _data(i) = 0
            Next i
            ' Set the Owner as Modified
            _owner.IsModified = True
            _hasErrors = False
        End Set
    End Property

    Public Property Frequency() As Integer
        Get
            ' FrequencyMHz divides this raw value by 1,000,000.
            Return BinaryHelper.ReadInt32(_data, FREQUENCY_OFFSET)
        End Get
        Set(value As Integer)
            BinaryHelper.WriteInt32(_data, FREQUENCY_OFFSET, value)
            ' The cached channel number is refreshed so that ChannelNumber follows the new
            ' frequency.
            m_calculateChannelNumber()

            ' Set the Owner as Modified
            _owner.IsModified = True
        End Set
    End Property

    Public ReadOnly Property FrequencyMHz() As Double
        Get
            ' The VB "/" operator divides in Double, so 506000000 gives 506.0 with no truncation.
            Return Frequency / 1000000
        End Get
    End Property

    Public ReadOnly Property ChannelNumber() As Integer
        Get
            ' This is the value cached at construction or at the last Frequency set, so it can
            ' differ from FrequencyFormatted after another country is loaded.
            Return _channelNumber
        End Get
    End Property

    ''' <summary>
    ''' The frequency in MHz with the channel number that the country table loaded now gives it.
    ''' </summary>
    Public ReadOnly Property FrequencyFormatted() As String
        Get
            ' For example, a raw 506000000 with no table match gives "506.000 MHz (CH -1)".
            Return String.Format("{0:0.000} MHz (CH {1})", FrequencyMHz, CountryChannelTable.LookupChannelNumber(Frequency))
        End Get
    End Property

    Public ReadOnly Property VideoFormat() As Short
        Get
            Return BinaryHelper.ReadInt16(_data, VIDEO_STREAM_TYPE_OFFSET)
        End Get
    End Property

    Public ReadOnly Property RawData() As String
        Get
            ' This dumps the whole record, not just the decoded fields.
            Return BinaryHelper.DumpHex(_data)
        End Get
    End Property

    Public Property PcrPID() As Short
        Get
            Return BinaryHelper.ReadInt16(_data, PCR_PID_OFFSET)
        End Get
        Set(value As Short)
            Call BinaryHelper.WriteInt16(_data, PCR_PID_OFFSET, value)
            ' Set the Owner as Modified
            _owner.IsModified = True
        End Set
    End Property

    Public Property VideoPID() As Short
        Get
            Return BinaryHelper.ReadInt16(_data, VIDEO_PID_OFFSET)
        End Get
        Set(value As Short)
            Call BinaryHelper.WriteInt16(_data, VIDEO_PID_OFFSET, value)
            ' Set the Owner as Modified
            _owner.IsModified = True
        End Set
    End Property

    Public ReadOnly Property AudioPIDs() As String
        Get
            Dim sbAudioPids As New Text.StringBuilder
            For Each audioPid As PacketHeader In _audioStreams
                ' Only slots whose HasIdentifier returns True are listed, each formatted by
                ' PacketHeader's own string conversion.
                If audioPid.HasIdentifier() Then
                    sbAudioPids.AppendFormat("{0}, ", audioPid)
                End If
            Next
            If (sbAudioPids.Length > 0) Then
                ' This removes the trailing ", " left by the last entry, and an empty list returns
                ' an empty string.
                sbAudioPids.Length -= 2
            End If
            Return sbAudioPids.ToString()
        End Get

    End Property

    Friend Function HasErrors() As Boolean
        ' The constructor already reads Name, so this is meaningful from construction onward.
        Return _hasErrors
    End Function

End Class
