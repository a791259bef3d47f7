''' <summary>
''' Returns the array's distinct strings, sorted ascending by the default string comparer.
''' </summary>
Module MdlRemoveDuplicates

    Function RemoveDuplicates(ByVal sender As String()) As String()

        Return ((From value In sender Select value).Distinct.OrderBy(Function(value) value)).ToArray()

    End Function


End Module
