''' <summary>
''' Adds up any number of Integer arguments; none passed returns 0.
''' </summary>
Module MdlSum
    Public Function AddElements(ByVal ParamArray arr() As Integer) As Integer
        Dim total As Integer = 0
        For Each i In arr
            total += i
        Next
        Return total
    End Function


End Module
