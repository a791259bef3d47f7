''' <summary>
''' Sums arr(0) through arr(size-1) as an Integer, then divides as a Double: {1, 2, 4} with size 3
''' gives about 2.33.
''' </summary>
Module MdlGetAverage
    Public Function GetAverage(ByVal arr() As Integer, ByVal size As Integer) As Double
        Dim avg As Integer = 0
        For mdlPublic.i = 0 To size - 1
            avg += arr(mdlPublic.i)
        Next mdlPublic.i
        Return avg / size
    End Function
End Module
