' Counts the lines of a file in Database/Filters and stores the count in the shared CountTotal;
' FileClose first closes every file opened with FileOpen.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO

Module MdlFileLength

    Public Function DbCount(ByVal filterFile As String) As Long

        FileClose()

        CountTotal = IO.File.ReadAllLines(My.Application.Info.DirectoryPath + _
                    "/" & "Database/Filters/" & filterFile).Length


        Return CountTotal

    End Function

End Module
