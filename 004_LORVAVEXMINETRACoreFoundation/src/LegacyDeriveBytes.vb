''' <summary>
''' Derives key bytes from a password and salt with repeated keyed hashing. GetBytes keys the digest
''' with the password, then builds output block by block; ComputeBlock hashes the salt and a 4-byte
''' counter, then rehashes and XORs the result into the block once per extra iteration.
''' </summary>
Friend NotInheritable Class LegacyDeriveBytes
	Inherits System.Security.Cryptography.DeriveBytes

	' Fields
	Private password As Byte()
	Private salt As Byte()
	Private iterations As Integer
	Private ReadOnly blockBuffer As Byte()
	Private ReadOnly hmac As DigestState = New DigestState()

	Sub New(ByVal password As Byte(), ByVal salt As Byte(), ByVal iterations As Integer)
		If (password Is Nothing) Then Throw New ArgumentNullException(ResourceStrings2.Lookup(889373402))
		If (salt Is Nothing) Then Throw New ArgumentNullException(ResourceStrings2.Lookup(889373415))
		If (iterations < 1) Then Throw New ArgumentException(ResourceStrings2.Lookup(889373420))
		' Cloning keeps later changes to the caller's arrays from altering the derived output.
		Me.password = CType(password.Clone(), Byte())
		Me.salt = CType(salt.Clone(), Byte())
		Me.iterations = iterations
		' The scratch buffer is one digest block long; each round's output lands here before being
		' copied or XORed into the result.
		Me.blockBuffer = New Byte(Me.hmac.a() - 1) {}
	End Sub

	Private Sub ComputeBlock(ByVal salt As Byte(), ByVal iterations As Integer, ByVal counter As Byte(), ByVal output As Byte(), ByVal offset As Integer)
		Dim i As Integer
		If (salt IsNot Nothing) Then Me.hmac.a(salt, 0, salt.Length)
		Me.hmac.a(counter, 0, counter.Length)
		Me.hmac.a(Me.blockBuffer, 0)
		' The first round's output seeds the block directly; later rounds are XORed into it.
		Buffer.BlockCopy(Me.blockBuffer, 0, output, offset, Me.blockBuffer.Length)
		i = 1
		Do While (i < iterations)
			Me.hmac.a(Me.blockBuffer, 0, Me.blockBuffer.Length)
			Me.hmac.a(Me.blockBuffer, 0)
			Dim j As Integer = 0
			Do While (j < Me.blockBuffer.Length)
				output(offset + j) = (output(offset + j) Xor Me.blockBuffer(j))
				j = (j + 1)
			Loop
			i = (i + 1)
		Loop
	End Sub

	Public Overrides Function GetBytes(ByVal cb As Integer) As Byte()
		Dim result As Byte()
		Dim blockSize As Integer = Me.hmac.a()
		Dim startIndex As Integer, blockIndex As Integer, counterIndex As Integer
		' Rounds up to whole blocks, e.g. cb = 20 with a 32-byte block gives (20 + 31) \ 32 = 1
		' block, later trimmed to 20 bytes.
		Dim numBlocks As Integer = ((cb + blockSize) - 1) \ blockSize
		Dim count As Byte() = New Byte(3) {}
		result = New Byte(((numBlocks * blockSize) - 1)) {}
		startIndex = 0
		Me.hmac.a(Me.password)
		blockIndex = 1
		Do While (blockIndex <= numBlocks)
			' Big-endian increment of the 4-byte counter, carrying leftward on wrap, so the first
			' block uses 00 00 00 01.
			counterIndex = 3
			Do
				count(counterIndex) = CByte((CInt(count(counterIndex)) + 1) And 255)
				If count(counterIndex) <> 0 Then Exit Do
				counterIndex = (counterIndex - 1)
			Loop
			Me.ComputeBlock(Me.salt, Me.iterations, count, result, startIndex)
			startIndex = (startIndex + blockSize)
			blockIndex = (blockIndex + 1)
		Loop
		' Drops the unused tail of the last block so exactly cb bytes are returned.
		If (cb < result.Length) Then
			Dim temp As Byte() = New Byte((cb - 1)) {}
			Buffer.BlockCopy(result, 0, temp, 0, cb)
			result = temp
		End If
		Return result
	End Function

	Public Overrides Sub Reset()
		' The counter always restarts at zero, so repeated GetBytes calls return the same leading
		' bytes.
		Throw New NotSupportedException()
	End Sub
End Class
