''' <summary>
''' Removes charsToRemove once from str's end if present, else returns str unchanged.
''' </summary>
Module MdlTrimText

    Public Function TrimStr(str As String, charsToRemove As String)
        If str.EndsWith(charsToRemove) Then
            Return str.Substring(0, str.Length - charsToRemove.Length)

        End If

        Return str
    End Function

End Module
