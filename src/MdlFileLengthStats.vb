' Counts the lines of a file in the Database folder into the shared CountTotalStats, after first
' closing every file opened with FileOpen.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO

Module MdlFileLengthStats

    Public Function DbCountStats(ByVal pbCompareFile As String) As Long

        FileClose()

        CountTotalStats = IO.File.ReadAllLines(My.Application.Info.DirectoryPath + _
                    "/" & "Database/" & pbCompareFile).Length


        Return CountTotalStats

    End Function

End Module
