''' <summary>
''' Returns a list entry by one-based number, so 1 gives lines(0).
''' </summary>
Module MdlReadLine

    Public Function ReadLine(ByVal lineNumber As Integer, ByVal lines As List(Of String)) As String

        Return lines(lineNumber - 1)

    End Function

End Module
