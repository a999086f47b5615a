''' <summary>
''' Sets, clears, tests or flips one bit of an integer, each by combining it with the mask 2 raised
''' to the bit position.
''' </summary>
Module Mod_BitManipulation

    Function SetBit(ByVal InByte As Integer, ByVal Bit As Integer) As Integer

        SetBit = InByte Or (2 ^ Bit)

    End Function

    Function ClearBit(ByVal InByte As Integer, ByVal Bit As Integer) As Integer

        ' Not inverts the mask so only that bit is zeroed and all others are kept; for example,
        ' ClearBit(7, 0) gives 6.
        ClearBit = InByte And Not (2 ^ Bit)

    End Function

    Function IsBitSet(ByVal InByte As Integer, ByVal Bit As Integer) As Boolean

        IsBitSet = (InByte And (2 ^ Bit)) > 0

    End Function

    Function ToggleBit(ByVal InByte As Integer, ByVal Bit As Integer) As Integer

        ToggleBit = InByte Xor (2 ^ Bit)

    End Function

End Module
