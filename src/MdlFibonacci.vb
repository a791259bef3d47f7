''' <summary>
''' Returns Fibonacci(n) iteratively and returns n itself for n ≤ 1; n = 5 gives 1, 2, 3, then 5.
''' </summary>
Module MdlFibonacci

    Public Function Fibonacci(ByVal n As Integer) As Double

        Dim b, a, fibo As Double
        a = 0
        b = 1
        fibo = n
        If n > 1 Then

            For k = 2 To n

                fibo = a + b
                a = b
                b = fibo

            Next k

        End If

        Return fibo

    End Function
End Module
