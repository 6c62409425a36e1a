Imports System.ComponentModel

''' <summary>
''' Implementazione di IBindingList
''' </summary>
Friend NotInheritable Class ChannelList
	Inherits BindingList(Of Channel)

	''' <summary>
	''' Lista modificata da file o senza aver mai salvato
	''' </summary>
	Friend IsModified As Boolean
	Private _recordLength As Integer
	''' <summary>
	''' Only these signatures load without a prompt; any other value asks the user before going on.
	''' </summary>
	Private ReadOnly _validSignatures As Integer() = {&HFF000004, &HFF000006}
	Private _signature As Integer
	Private _subSignature As Integer

	''' <summary>
	''' Nome altern. proprietà "Number" del canale
	''' </summary>
	Private Shared ReadOnly PrimaryPropertyName As String = GetType(Channel).GetProperty(My.Resources.PrimaryPropertyName).Name

	Public Function LoadFile(fileName As String) As Boolean
		Using fs As New IO.FileStream(fileName, IO.FileMode.Open)
			LoadFile = LoadFromStream(fs)
		End Using
	End Function

	Public Function LoadFromStream(stream As IO.Stream) As Boolean
		' Pulisco la lista prima del load
		ResetList()

		_recordLength = 544
		' Length is needed below to size the records, so a non-seekable stream is copied to memory
		' first; the copy closes the original stream.
		If Not stream.CanSeek Then stream = ReadAllToMemory(stream)

		Dim B(7) As Byte
		stream.Read(B, 0, 8)

		' Misure usate per verificare correttezza lettura file
		Dim FileSignature As Integer = BitConverter.ToInt32(B, 0)
		' An unknown signature only stops the load when the answer is Cancel; any other answer
		' loads the file and keeps that signature for saving.
		If Array.IndexOf(_validSignatures, FileSignature) < 0 AndAlso
			MsgBox(String.Format(My.Resources.MsgImportFailed, _
				My.Resources.MainApplTitle, FileSignature), _
				vbCritical Or vbOKCancel Or vbDefaultButton2) = vbCancel Then
			Return False
		End If

		_signature = FileSignature
		' Low byte of the signature, e.g. &HFF000006 gives 6.
		_subSignature = FileSignature And &HFF

		' Leggo il numero di canali
		Dim ChannelCount As Integer = BitConverter.ToInt32(B, 4)
		' The 12 bytes are the 8-byte header plus the 4-byte trailing checksum; a negative count
		' or one larger than the remaining bytes is rejected.
		If ChannelCount < 0 OrElse stream.Length - 12 < ChannelCount Then Return False
		' Record size is derived from the file, e.g. 100 channels in 54412 bytes gives (54412 -
		' 12) \ 100 = 544; any remainder is dropped. With zero channels the default 544 stays.
		If ChannelCount > 0 Then _recordLength = CInt((stream.Length - 12) \ ChannelCount)

		' Ciclo per letture PID e costruzione elenco lista
		For i As Integer = 0 To ChannelCount - 1
			Dim bufTmp(_recordLength - 1) As Byte
			Dim offSet As Integer = 0
			' Read may return fewer bytes than asked, so loop until the record is full; running
			' out mid-record fails the load and keeps the channels already added.
			Do While offSet < bufTmp.Length
				Dim bytesRead As Integer = stream.Read(bufTmp, offSet, bufTmp.Length - offSet)
				If bytesRead <= 0 Then Return False
				offSet += bytesRead
			Loop
			AddChannel(New Channel(bufTmp))
		Next
		' Ultimi 4 byte del file
		stream.Read(B, 0, 4)
		BitConverter.ToUInt32(B, 0)

		' Il DB appena creato non è "Sporco"
		IsModified = False

		Return True
	End Function

	Public Function ReadAllToMemory(source As IO.Stream) As IO.MemoryStream
		Const BufferSize As Integer = 1024
		Dim memStream As New IO.MemoryStream()
		Dim FilledBuf(BufferSize - 1) As Byte
		Dim NumberOfBytesRead As Integer
		Do
			NumberOfBytesRead = source.Read(FilledBuf, 0, BufferSize)
			If NumberOfBytesRead <= 0 Then
				' End of the stream encountered...
				Exit Do
			End If
			' We've read some data, write it to our temporary stream...
			memStream.Write(FilledBuf, 0, NumberOfBytesRead)
		Loop
		source.Close()
		memStream.Seek(0, IO.SeekOrigin.Begin)
		Return memStream
	End Function

	Public Function SaveToStream(stream As IO.Stream) As Boolean
		' Saving always sorts by the primary property ascending first, so the file order never
		' depends on the current view sort.
		SortByNumber()
		' Testata lista PID
		Const SignatureLen As Integer = 8
		' bufLen is the upper bound, so the array holds 8 + Count * _recordLength bytes, e.g. 3
		' channels of 544 give 1640.
		Dim bufLen As Integer = SignatureLen + Count * _recordLength - 1
		Dim bufList(bufLen) As Byte
		' Inserisco nel buffer di controllo la Signature
		Array.Copy(BitConverter.GetBytes(_signature), 0, bufList, 0, 4)
		' Inserisco nel buffer di controllo la quantià di Signature
		Array.Copy(BitConverter.GetBytes(Count), 0, bufList, 4, 4)

		' Raggruppo in un solo buffer tutti PIDs
		Dim pointer As Integer = SignatureLen
		For Each chan As Channel In Me
			' Records sit every _recordLength bytes, so each _data must be exactly that long to match
			' what LoadFromStream reads back.
			Array.Copy(chan._data, 0, bufList, pointer, chan._data.Length)
			pointer += _recordLength
		Next

		stream.Write(bufList, 0, bufList.Length)
		' The CRC covers header and records only and is written after them, giving the 4 extra
		' bytes LoadFromStream subtracts.
		Dim checkSum As UInteger = Crc32Calculator.ComputeCrc32(bufList)
		stream.Write(BitConverter.GetBytes(checkSum), 0, 4)
		' The caller's stream is closed here, so it cannot be reused after saving.
		stream.Close()
		IsModified = False
		Return True
	End Function

	Public Function SaveFile(fileName As String) As Boolean
		' SaveToStream closes the FileStream; Using also closes it when a step throws.
		Using fs As New IO.FileStream(fileName, IO.FileMode.Create)
			Return Me.SaveToStream(fs)
		End Using
	End Function

	Public Function ExportText(fileName As String, delimiter As String) As Boolean
		Try
			Using sw As New IO.StreamWriter(fileName, False, System.Text.Encoding.Default)
				Dim textTitles() As String = New String() {
					My.Resources.CSVColNum, My.Resources.CSVColChName,
					My.Resources.CSVColChNum, My.Resources.CSVColChFrequency,
					My.Resources.CSVColChVideoPID, My.Resources.CSVColAudioPID}
				sw.WriteLine(String.Join(delimiter, textTitles))

				For Each chan As Channel In Me
					sw.Write(chan.Number)
					sw.Write(delimiter)
					sw.Write(My.Resources.CSVDelimitation, chan.Name)
					sw.Write(delimiter)
					sw.Write(chan.ChannelNumber)
					sw.Write(delimiter)
					sw.Write(chan.Frequency)
					sw.Write(delimiter)
					sw.Write(chan.VideoPID)
					sw.Write(delimiter)
					sw.Write(My.Resources.CSVDelimitation, chan.AudioPIDs)
					sw.WriteLine()
				Next
			End Using
			Return True
		Catch ex As Exception
			ErrorReporter.ReportException(ex)
			Return False
		End Try
	End Function

	Public Sub AddChannel(chan As Channel)
		MyBase.Add(chan)
		chan._owner = Me
	End Sub

	Public Sub ResetList()
		' Stays True if a following load fails, because only a complete load clears it.
		IsModified = True
		Me.Clear()
	End Sub

	Public Sub InsertChannels(index As Integer, enumerable As IEnumerable(Of Channel))
		For Each chan As Channel In enumerable
			Insert(index, chan)
			chan._owner = Me
			index += 1
		Next
	End Sub

	Public Sub RemoveChannels(index As Integer, howMany As Integer)
		' Always removes at the same index because later items shift down; the end is clamped to
		' Count.
		For i As Integer = index To Math.Min(Me.Count, index + howMany) - 1
			RemoveAt(index)
		Next
	End Sub

	Public Sub MarkModified()
		IsModified = True
	End Sub

	''' <summary>
	''' Gestore dell'evento ListChanged: segna la lista come "Sporca"
	''' </summary>
	Private Sub SetDirty(sender As Object, e As ListChangedEventArgs) Handles MyBase.ListChanged
		' Also fires on the Reset raised after sorting.
		IsModified = True
	End Sub

	''' <summary>
	''' Conta quante stazioni presentano errori
	''' </summary>
	Friend Function CountChannelsWithErrors() As Integer
		' Counts channels whose HasErrors returns True.
		Dim ElementoSenzaPID As Integer = 0

		For Each chanV As Channel In Me
			If chanV.HasErrors() Then ElementoSenzaPID += 1
		Next
		Return ElementoSenzaPID
	End Function

	''' <summary>
	''' Attiva ordinamento per alcune colonne
	''' </summary>
	Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
		Get
			Return True
		End Get
	End Property

	Private _isSorted As Boolean
	''' <summary>
	''' Memorizza se la lista è ordinata
	''' </summary>
	Protected Overrides ReadOnly Property IsSortedCore() As Boolean
		Get
			Return _isSorted
		End Get
	End Property

	Private _sortDirection As ListSortDirection = ListSortDirection.Ascending
	''' <summary>
	''' Direzione ordinamento (Ascendente o Discendente)
	''' </summary>
	Protected Overrides ReadOnly Property SortDirectionCore() As ListSortDirection
		Get
			Return _sortDirection
		End Get
	End Property

	Private _sortProperty As PropertyDescriptor
	''' <summary>
	''' Nome proprietà di ordinamento
	''' </summary>
	Protected Overrides ReadOnly Property SortPropertyCore() As PropertyDescriptor
		Get
			Return _sortProperty
		End Get
	End Property

	''' <summary>
	''' Rimuove l'ordinamento
	''' </summary>
	Protected Overrides Sub RemoveSortCore()
		_sortDirection = ListSortDirection.Ascending
		_sortProperty = Nothing
		_isSorted = False
	End Sub

	Public Function IsSortedByNumber() As Boolean
		' Needs a sort applied first: _sortProperty is Nothing before the first sort and after
		' RemoveSortCore.
		Return _sortDirection = ListSortDirection.Ascending AndAlso _
			_sortProperty.Name = PrimaryPropertyName
	End Function

	''' <summary>
	''' Ordinamento custom, permette ordinamento con doppio canale mappato
	''' </summary>
	Protected Overrides Sub ApplySortCore(prop As PropertyDescriptor, direction As ListSortDirection)
		_sortProperty = prop
		_sortDirection = direction

		' If Items is not a List(Of Channel), nothing is sorted, though property and direction are
		' already stored.
		Dim listRef As List(Of Channel) = TryCast(Items, List(Of Channel))
		If listRef Is Nothing Then Return

		listRef.Sort(AddressOf CompareChannel)
		_isSorted = True
		' Fix bug: ordinamento disattiva controllo chiusura prog.
		OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
	End Sub

	Private Function CompareChannel(channel1 As Channel, channel2 As Channel) As Integer
		Dim result As Integer = CompareChannelAsc(channel1, channel2)
		If _sortDirection = ListSortDirection.Descending Then result = -result
		Return result
	End Function

	''' <summary>
	''' Ordinamento Ascendente
	''' </summary>
	Private Function CompareChannelAsc(channel1 As Channel, channel2 As Channel) As Integer
		Try
			' Prende il valore della proprietà di ordinamento per ciascun canale 
			Dim propertyValue1 As Object = (If(channel1 Is Nothing, Nothing, _sortProperty.GetValue(channel1)))
			Dim propertyValue2 As Object = (If(channel2 Is Nothing, Nothing, _sortProperty.GetValue(channel2)))

			Dim result As Integer

			' all'interno di questi valori può esssere null
			If propertyValue1 Is Nothing Then
				' Nothing values come first in ascending order.
				result = (If(propertyValue2 Is Nothing, 0, -1))
			Else
				' se valore canale attuale non è null e quello di confronto lo è, ritorna 1
				If propertyValue2 Is Nothing Then Return 1

				Dim propertyAsIComparable As IComparable = TryCast(propertyValue1, IComparable)

				If propertyAsIComparable IsNot Nothing Then
					result = propertyAsIComparable.CompareTo(propertyValue2)
				Else
					' Assumo sia una stringa 
					result = propertyValue1.ToString().CompareTo(propertyValue2.ToString())
				End If
			End If

			' Se proprietà di ordinamento è uguale al valore di defult usare il Numero Progressivo
			If result = 0 AndAlso _sortProperty.Name <> PrimaryPropertyName Then result = channel1.Number.CompareTo(channel2.Number)

			Return result
		Catch ex As Exception
			' After an exception the function returns 0, so the pair counts as equal.
			ErrorReporter.ReportException(ex)
		End Try
	End Function

	''' <summary>
	''' Attiva ordinamento primario
	''' </summary>
	Public Sub SortByNumber()
		Try
			' reverts back to the default sort
			Dim propColl As PropertyDescriptorCollection = TypeDescriptor.GetProperties(GetType(Channel))
			Dim primaryProperty As PropertyDescriptor = propColl(PrimaryPropertyName)
			If primaryProperty IsNot Nothing Then
				ApplySortCore(primaryProperty, ListSortDirection.Ascending)
			Else
				ErrorReporter.ShowMessage(My.Resources.PrimaryPropertyNotFoundError)
			End If
		Catch ex As Exception
			ErrorReporter.ReportException(ex)
		End Try
	End Sub

End Class
