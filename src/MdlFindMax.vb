''' <summary>
''' Returns the larger of two integers, or num2 when they are equal.
''' </summary>
Module MdlFindMax

    Public Function FindMax(ByVal num1 As Integer, ByVal num2 As Integer) As Integer
        If num1 <= num2 Then
            FindMax = num2
        Else
            FindMax = num1
        End If
    End Function

End Module
