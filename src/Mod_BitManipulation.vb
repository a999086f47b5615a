Module Mod_BitManipulation
	'Sets the bit value to 1, returns the an integer. ex: SetBit(1, 2) = 5

	Public Function SetBit(ByVal InByte As Integer, ByVal Bit As Integer) As Integer
		' Math.Pow returns a Double, so keep Bit between 0 and 30 in all four functions; 2^31 lies
		' outside Integer and the return conversion overflows.
		Return InByte Or Math.Pow(2, Bit)
	End Function

	'Sets the bit value to 0, returns the an integer. ex: ClearBit(7, 2) = 3

	Public Function ClearBit(ByVal InByte As Integer, ByVal Bit As Integer) As Integer
		Return InByte And Not (Math.Pow(2, Bit))
	End Function

	'Returns a boolean if the corresponding bit value is 1. ex: IsBitSet(7, 1) = True

	Public Function IsBitSet(ByVal InByte As Integer, ByVal Bit As Integer) As Boolean
		Return (InByte And Math.Pow(2, Bit)) > 0
	End Function

	'Toggles a bit value, returns an integer. ex: ToggleBit(7,1) = 5

	Public Function ToggleBit(ByVal InByte As Integer, ByVal Bit As Integer) As Integer
		Return InByte Xor Math.Pow(2, Bit)
	End Function
End Module
