Friend Module LcgXorCipher
	''' <summary>
	''' XORs the data in place with a pseudo-random keystream derived from the key bytes
	''' </summary>
	''' <param name="key">Bytes from which the keystream seed is taken</param>
	''' <param name="data">Bytes to be encoded in place</param>
	''' <returns>Returns the encoded data array</returns>
	Public Function XorWithKeystream(ByVal key As Byte(), ByVal data As Byte()) As Byte()
		' The key must hold at least 3 bytes: key(1) is mixed into every byte, key(0) and key(2)
		' seed the state.
		Dim keyByte As Byte = key(1)
		Dim length As Integer = data.Length
		Dim previous As Byte = CByte(((length + 11) Xor (keyByte + 7)) And &HFF)
		Dim state As UInteger = (CUInt(key(0)) Or (CUInt(key(2)) << 8)) + (CUInt(previous) << 3)
		Dim keystream As UShort = 0
		For i As Integer = 0 To length - 1
			If ((i And 1) = 0) Then
				' The state is kept to 32 bits; each step gives 16 bits, used as two bytes, low
				' byte first.
				state = CUInt((CULng(state) * 214013UL + 2531011UL) And &HFFFFFFFFUL)
				keystream = CUShort(state >> 16)
			End If
			Dim streamByte As Byte = CByte(keystream And &HFF)
			keystream = CUShort(keystream >> 8)
			Dim current As Byte = data(i)
			data(i) = CByte((current Xor keyByte Xor (previous + 3) Xor streamByte) And &HFF)
			' The next byte is mixed with this input byte, not with its output.
			previous = current
		Next
		Return data
	End Function

End Module
