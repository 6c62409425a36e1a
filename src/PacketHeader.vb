Public NotInheritable Class PacketHeader
	Private _numberSignature As Integer
	Private _stringSignature As String = String.Empty


#Region " Costruttori "
	''' <summary>
	''' Needs 8 bytes from offSet: a 16-bit identifier at offSet and 3 ASCII characters at offSet +
	''' 4.
	''' </summary>
	Public Sub New(ByRef bufData As Byte(), offSet As Integer)
		' Controllo che il buffer ricevuto sia lungo almeno
		' 8 byte per essere certi che si tratta di una signature 
		If bufData.Length - offSet < 8 Then Throw New ArgumentException(My.Resources.ArgumEx_SignatureArray & 8 & My.Resources.ArgumEx_SignatureArray2, My.Resources.ArgumEx_SignaturaArraySmall)

		' Distillo i dati e li converto i tipi con i quali operare.
		_numberSignature = BinaryHelper.ReadInt16(bufData, offSet)
		_stringSignature = BinaryHelper.ReadAsciiString(bufData, offSet + 4, 3)
	End Sub
#End Region

#Region " Funzioni "
	''' <summary>
	''' Funzione Signature Integer
	''' </summary>
	Public Function GetIdentifier() As Integer
		Return _numberSignature
	End Function

	Public Function GetLabel() As String
		Return _stringSignature
	End Function

	''' <summary>
	''' Funzione Signature Altern.
	''' </summary>
	Public Function HasIdentifier() As Boolean
		' Zero means no identifier; ToString then returns an empty string whatever the label
		' holds.
		Return _numberSignature <> 0
	End Function
#End Region

#Region " Overridings "
	''' <summary>
	''' Overriding sulla funzione ToString
	''' </summary>
	Public Overrides Function ToString() As String
		If _numberSignature = 0 Then Return String.Empty
		' Without a label only the number is shown.
		If String.IsNullOrEmpty(_stringSignature) Then Return _numberSignature.ToString
		Return String.Format(My.Resources.ToStringSignString, _numberSignature, _stringSignature)
	End Function
#End Region

End Class
