' Counts the lines of a file in the Database folder and stores the count in the shared
' CountTotalPrevious before returning it.
Imports System.IO

Module MdlPreviousLength

    Public Function DbCountPrevious(ByVal filterFilePrevious As String) As Long

        CountTotalPrevious = IO.File.ReadAllLines(My.Application.Info.DirectoryPath + _
                    "/" & "Database/" & filterFilePrevious).Length

        Return CountTotalPrevious

    End Function

End Module
