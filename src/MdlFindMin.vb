''' <summary>
''' Returns the smaller of two integers, or minnum2 when they are equal.
''' </summary>
Module MdlFindMin

    Public Function FindMin(ByVal minnum1 As Integer, ByVal minnum2 As Integer) As Integer
        If minnum1 >= minnum2 Then
            FindMin = minnum2
        Else
            FindMin = minnum1
        End If
    End Function

End Module
