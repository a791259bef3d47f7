Module MdlPrimeNumberTest

    Public Function PrimeNumberCheck(ByVal number As Integer) As Boolean
        ' Return true if the input number is a prime number
        Dim primeFlag As Boolean

        If number < 2 Then Return False

        primeFlag = True
        ' Divisors are tried up to half the number, with the Double bound rounded; 9/2 = 4.5
        ' becomes 4. For 2 the loop never runs, so 2 stays prime.
        For z As Integer = 2 To number / 2
            If (number Mod z = 0) Then
                Return False
                ' Number is not a prime number.
            End If
        Next
        Return primeFlag
    End Function

End Module
