''' <summary>
''' Formats seconds as hh:mm:ss; for example, 3725 gives "01:02:05", and the hours keep counting
''' past 24.
''' </summary>
Module MdlSecsHhmmss
    Public Function SecsHhmmss(ByVal seconds As Integer) As String

        Dim result As String = Format(seconds \ 3600, "00:")
        seconds = seconds Mod 3600

        result += Format(seconds \ 60, "00:")

        result += Format(seconds Mod 60, "00")
        Return result
    End Function
End Module
