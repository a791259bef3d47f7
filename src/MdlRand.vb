''' <summary>
''' Returns a random integer between low and high, both inclusive.
''' </summary>
Module MdlRand
    Public Function Rand(ByVal low As Integer, ByVal high As Integer) As Integer
        Return CInt(Int((high - low + 1) * Rnd()) + low)
    End Function


End Module
