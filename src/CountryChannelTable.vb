' Keeps one process-wide table of channel numbers and frequencies for a single country, loaded
' from an embedded tab-separated resource whose manifest name is the country enum's name.
' LoadCountry replaces the whole table, and LookupChannelNumber does exact-match searches on it;
' Channel calls the lookup to derive its channel number. Because the state is shared, loading
' another country changes the results for every later lookup, but not for numbers that channels
' have already cached.
Imports System.IO
Imports System.Reflection

Public NotInheritable Class CountryChannelTable
    Private Shared _country As CountriesEnum
    ''' <summary>
    ''' This stays empty until LoadCountry succeeds, so lookups return -1 before then.
    ''' </summary>
    Private Shared _frequencies As New List(Of FrequencyRecord)

    Private Sub New()
    End Sub

    Public Shared Function GetCountry() As CountriesEnum
        Return _country
    End Function

    Public Shared Function LoadCountry(country As CountriesEnum) As Boolean
        ' The table is cleared and the country recorded before reading, so a failed load leaves an
        ' empty table that still reports the new country.
        _frequencies.Clear()
        _country = country
        Dim result As Boolean = False
        Try
            ' The resource name is the bare enum name such as "UK", with no namespace prefix; a
            ' missing resource gives Nothing, StreamReader throws on it, and the method returns
            ' False.
            Dim stream As Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(country.ToString())
            Using reader As New StreamReader(stream)
                While Not reader.EndOfStream
                    Dim line As String = reader.ReadLine()
                    Dim parts As String() = Split(line, vbTab)
                    ' Lines without exactly three tab-separated fields are skipped, and so is any
                    ' line with a field that is not an integer.
                    If parts.Length = 3 Then
                        Dim record As New FrequencyRecord()
                        If Not Integer.TryParse(parts(0), record.ChannelNumber) Then
                            Continue While
                        End If
                        If Not Integer.TryParse(parts(1), record.Frequency) Then
                            Continue While
                        End If
                        If Not Integer.TryParse(parts(2), record.Spare) Then
                            Continue While
                        End If
                        _frequencies.Add(record)
                    End If
                End While
            End Using
            ' This is True even when no valid line was found.
            result = True
        Catch ex As Exception
            ErrorReporter.ReportException(ex)
        End Try
        Return result
    End Function

    Public Shared Function LookupChannelNumber(frequency As Integer) As Integer
        ' The search is linear and the first matching record wins, so duplicate frequencies
        ' resolve to the earliest line.
        For Each record As FrequencyRecord In _frequencies
            If frequency = record.Frequency Then
                Return record.ChannelNumber
            End If
        Next
        Return -1
    End Function

    Private Structure FrequencyRecord
        Public ChannelNumber As Integer
        Public Frequency As Integer
        Public Spare As Integer
    End Structure

    ''' <summary>
    ''' Each member's name doubles as the manifest resource name that LoadCountry opens.
    ''' </summary>
    Public Enum CountriesEnum
        AUSTRALIA
        AUSTRIA
        BELGIUM
        CHINA
        CZECH
        DENMARK
        EURO
        FINLAND
        FRANCE
        GERMANY
        GREECE
        HUNGARY
        IRELAND
        ITALY
        LUXEMBOURG
        NETHERLANDS
        NEW_ZELAND
        NORWAY
        POLAND
        PORTUGAL
        SLOVAKIA
        SLOVENIA
        SPAIN
        SWEDEN
        SWITZERLAND
        TAIWAN
        TURKEY
        UK
    End Enum
End Class
