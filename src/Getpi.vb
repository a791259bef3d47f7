''' <summary>
''' Returns pi as 4 × atan(1), since atan(1) is pi/4 radians.
''' </summary>
Public Class Getpi

    Public Function GetPi() As Double
        GetPi = 4 * Math.Atan(1)
    End Function

End Class
