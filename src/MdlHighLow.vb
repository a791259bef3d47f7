''' <summary>
''' FindHigh and the private FindLownumber scan an array from element 0 for its largest or smallest
''' value, so an empty array throws; both use the shared mdlPublic.i as their loop counter.
''' </summary>
Module MdlHighLow
    Public Function FindHigh(ByVal highn() As Integer) As Integer
        Dim xHigh As Integer = highn(0)
        For mdlPublic.i = 0 To highn.Length - 1

            If highn(mdlPublic.i) > xHigh Then

                xHigh = highn(mdlPublic.i)

            End If

        Next mdlPublic.i
        Return xHigh
    End Function
    Private Function FindLownumber(ByVal lown() As Integer) As Integer
        Dim xlow As Integer = lown(0)
        For mdlPublic.i = 0 To lown.Length - 1

            If lown(mdlPublic.i) < xlow Then

                xlow = lown(mdlPublic.i)

            End If
        Next mdlPublic.i
        Return xlow
    End Function
End Module
