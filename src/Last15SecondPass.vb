Imports System.IO
''' <summary>
''' Reads the MM_Drawings_Compare_Top.txt file line by line and splits each line into six
''' two-character fields, writing them into arrays declared outside this class. The first five
''' fields of each line go into BothLastA_Top, FirstLastA_Top and SecondLastA_Top, in five
''' consecutive slots per line. The sixth field goes into BothLast_PBA_Top, one slot per line.
''' Test_Mode picks between two branches that parse lines the same way; the test branch first skips
''' TestModeiCount_T - 1 lines.
''' </summary>
Public Class Last15SecondPass
    Public Sub Last15WithSingles_Second_Pass()

        ' Pending form messages, including user input handlers, run here before reading starts.
        System.Windows.Forms.Application.DoEvents()
        Dim pLTopCount As Integer = 0

        ' Lines are stored from index 1, so a 10001st stored line is out of range.
        Dim pLTop(10000) As String
        ' Each counter starts at its field number and advances by 5 per line, so line n fills
        ' slots 5n-4 to 5n; for example, the third stored line writes slots 11 to 15.
        Dim pLTopfnm1 As Integer = 1
        Dim pLTopfnm2 As Integer = 2
        Dim pLTopfnm3 As Integer = 3
        Dim pLTopfnm4 As Integer = 4
        Dim pLTopfnm5 As Integer = 5
        ' Starts at 1 and is raised after each line, while pLTopCount is raised before each line,
        ' so both hold the same line number when they are used.
        Dim pLTopC As Integer = 1

        If Test_Mode = True Then
            Using sr As New StreamReader(My.Application.Info.DirectoryPath & "/Database/" & "MM_Drawings_Compare_Top.txt")

                For x = 1 To TestModeiCount_T - 1
                    sr.ReadLine()
                Next

                ' Peek returns -1 at end of file, so an empty file leaves every array and counter
                ' untouched.
                While sr.Peek >= 0
                    pLTopCount += 1

                    ' Mid returns a shorter or empty string when a line is too short, so short
                    ' lines store partial or empty fields without raising an error.
                    pLTop(pLTopCount) = sr.ReadLine()
                    ' Fields sit at columns 1, 4, 7, 10, 13 and 16, one character apart.
                    ' FirstLastA_Top takes each field's first digit and SecondLastA_Top its
                    ' second.
                    BothLastA_Top(pLTopfnm1) = Mid(pLTop(pLTopCount), 1, 2)
                    BothLastA_Top(pLTopfnm2) = Mid(pLTop(pLTopCount), 4, 2)
                    BothLastA_Top(pLTopfnm3) = Mid(pLTop(pLTopCount), 7, 2)
                    BothLastA_Top(pLTopfnm4) = Mid(pLTop(pLTopCount), 10, 2)
                    BothLastA_Top(pLTopfnm5) = Mid(pLTop(pLTopCount), 13, 2)
                    ' Only the sixth field is indexed per line rather than per field.
                    BothLast_PBA_Top(pLTopC) = Mid(pLTop(pLTopCount), 16, 2)
                    FirstLastA_Top(pLTopfnm5) = Mid(pLTop(pLTopCount), 13, 1)
                    FirstLastA_Top(pLTopfnm4) = Mid(pLTop(pLTopCount), 10, 1)
                    FirstLastA_Top(pLTopfnm3) = Mid(pLTop(pLTopCount), 7, 1)
                    FirstLastA_Top(pLTopfnm2) = Mid(pLTop(pLTopCount), 4, 1)
                    FirstLastA_Top(pLTopfnm1) = Mid(pLTop(pLTopCount), 1, 1)
                    SecondLastA_Top(pLTopfnm5) = Mid(pLTop(pLTopCount), 14, 1)
                    SecondLastA_Top(pLTopfnm4) = Mid(pLTop(pLTopCount), 11, 1)
                    SecondLastA_Top(pLTopfnm3) = Mid(pLTop(pLTopCount), 8, 1)
                    SecondLastA_Top(pLTopfnm2) = Mid(pLTop(pLTopCount), 5, 1)
                    SecondLastA_Top(pLTopfnm1) = Mid(pLTop(pLTopCount), 2, 1)

                    pLTopfnm1 += 5
                    pLTopfnm2 += 5
                    pLTopfnm3 += 5
                    pLTopfnm4 += 5
                    pLTopfnm5 += 5
                    pLTopC += 1

                End While

            End Using

        End If

        ' Reads from the first line and parses exactly as the test branch does, so any change to
        ' the column layout must be made in both branches.
        If Test_Mode = False Then
            Using sr2 As New StreamReader(My.Application.Info.DirectoryPath & "/Database/" & "MM_Drawings_Compare_Top.txt")
                While sr2.Peek >= 0
                    pLTopCount += 1

                    pLTop(pLTopCount) = sr2.ReadLine()
                    BothLastA_Top(pLTopfnm1) = Mid(pLTop(pLTopCount), 1, 2)
                    BothLastA_Top(pLTopfnm2) = Mid(pLTop(pLTopCount), 4, 2)
                    BothLastA_Top(pLTopfnm3) = Mid(pLTop(pLTopCount), 7, 2)
                    BothLastA_Top(pLTopfnm4) = Mid(pLTop(pLTopCount), 10, 2)
                    BothLastA_Top(pLTopfnm5) = Mid(pLTop(pLTopCount), 13, 2)
                    BothLast_PBA_Top(pLTopC) = Mid(pLTop(pLTopCount), 16, 2)
                    FirstLastA_Top(pLTopfnm5) = Mid(pLTop(pLTopCount), 13, 1)
                    FirstLastA_Top(pLTopfnm4) = Mid(pLTop(pLTopCount), 10, 1)
                    FirstLastA_Top(pLTopfnm3) = Mid(pLTop(pLTopCount), 7, 1)
                    FirstLastA_Top(pLTopfnm2) = Mid(pLTop(pLTopCount), 4, 1)
                    FirstLastA_Top(pLTopfnm1) = Mid(pLTop(pLTopCount), 1, 1)
                    SecondLastA_Top(pLTopfnm5) = Mid(pLTop(pLTopCount), 14, 1)
                    SecondLastA_Top(pLTopfnm4) = Mid(pLTop(pLTopCount), 11, 1)
                    SecondLastA_Top(pLTopfnm3) = Mid(pLTop(pLTopCount), 8, 1)
                    SecondLastA_Top(pLTopfnm2) = Mid(pLTop(pLTopCount), 5, 1)
                    SecondLastA_Top(pLTopfnm1) = Mid(pLTop(pLTopCount), 2, 1)

                    pLTopfnm1 += 5
                    pLTopfnm2 += 5
                    pLTopfnm3 += 5
                    pLTopfnm4 += 5
                    pLTopfnm5 += 5
                    pLTopC += 1

                End While

            End Using

        End If

    End Sub

End Class
