Module MdlOddEven

    ''' <summary>
    ''' Mod keeps the sign, so -3 Mod 2 is -1 and still counts as odd.
    ''' </summary>
    Public Function CheckOddNumber(ByVal lNumber As Integer) As Boolean
        ' Return true if input number is odd
        Return lNumber Mod 2 <> 0
    End Function
End Module
