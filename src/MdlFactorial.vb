''' <summary>
''' Computes num! recursively, returning 1 for any num of 1 or less; 4 gives 24.
''' </summary>
Module MdlFactorial
    Public Function Factorial(ByVal num As Integer) As Integer
        Select Case num
            Case Is <= 1
                Return 1
            Case Else
                Return Factorial(num - 1) * num
        End Select
    End Function
End Module
