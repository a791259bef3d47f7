''' <summary>
''' Rounds up at given decimals: 1.231 with 2 gives 1.24.
''' </summary>
Module MdlRoundUp
    Public Function RoundUp(value As Double, decimals As Integer) As Double
        Return Math.Ceiling(value * Math.Pow(10, decimals)) / Math.Pow(10, decimals)
    End Function

End Module
