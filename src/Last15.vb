' Parses the fixed-width lines of Database/MM_Drawings_Compare.txt into shared arrays, but only
' when the file named by CKF exists. Each line holds five two-character numbers at columns 1, 4,
' 7, 10 and 13, and a sixth at column 16. The five go into five consecutive slots of BothLastA,
' with their first and second characters in FirstLastA and SecondLastA. The sixth fills one slot
' per line in BothLast_PBA, FirstLast_PBA and SecondLast_PBA. In test mode the leading lines are
' skipped, and the five numbers are also copied into fpo, spo, tpo, frpo and fipo, one array per
' column.
Imports System.IO

Public Class Last15

    ''' <summary>
    ''' Fills arrays declared outside this method and returns nothing, so Test_Mode and
    ''' TestModeiCount must already be set when it is called.
    ''' </summary>
    Sub Last15WithSingles()

        ' Lets pending window messages run before the file is read.
        Application.DoEvents()

        Dim Counter As Integer
        ' Keeps every raw line from index 1 upward; index 0 stays empty because Counter is raised
        ' before each store.
        Dim list(1000000) As String
        Dim i As Integer = 1
        Dim it As Integer = 2
        Dim iz As Integer = 3
        Dim iy As Integer = 4
        Dim ik As Integer = 5

        ' immi is the one-per-line slot for the sixth number, starting at 1.
        Dim immi As Integer = 1

        ' When the CKF file is missing nothing is read and no array changes; the data itself comes
        ' from MM_Drawings_Compare.txt in both branches.
        If File.Exists(CKF) = True Then

            If Test_Mode = True Then

                Using sr As StreamReader = New StreamReader(My.Application.Info.DirectoryPath + _
                       "/" & "Database/MM_Drawings_Compare.txt")


                    ' The draws before the one under test start TestModeiCount - 1 lines down.
                    For x = 1 To (TestModeiCount - 1)
                        sr.ReadLine()
                    Next

                    ' Peek returns -1 at end of file, which ends the loop after the last line.
                    Do While sr.Peek() >= 0

                        Counter += 1

                        list(Counter) = sr.ReadLine

                        ' For a line such as "05 12 23 34 45 06", starts 1, 4, 7, 10 and 13 yield
                        ' "05", "12", "23", "34" and "45", skipping the separating spaces; on a
                        ' shorter line Mid returns short or empty strings instead of failing.
                        BothLastA(i) = Mid(list(Counter), 1, 2)
                        fpo(i) = Mid(list(Counter), 1, 2)
                        BothLastA(it) = Mid(list(Counter), 4, 2)
                        spo(it) = Mid(list(Counter), 4, 2)
                        BothLastA(iz) = Mid(list(Counter), 7, 2)
                        tpo(iz) = Mid(list(Counter), 7, 2)
                        BothLastA(iy) = Mid(list(Counter), 10, 2)
                        frpo(iy) = Mid(list(Counter), 10, 2)
                        BothLastA(ik) = Mid(list(Counter), 13, 2)
                        fipo(ik) = Mid(list(Counter), 13, 2)

                        ' Columns 16 and 17 hold the sixth number, "06" in the example, stored
                        ' once per line at immi.
                        BothLast_PBA(immi) = Mid(list(Counter), 16, 2)

                        FirstLast_PBA(immi) = Mid(list(Counter), 16, 1)
                        SecondLast_PBA(immi) = Mid(list(Counter), 17, 1)


                        ' Single-character slices split each number, so "45" puts "4" here and "5"
                        ' into SecondLastA at the same slot.
                        FirstLastA(ik) = Mid(list(Counter), 13, 1)
                        FirstLastA(iy) = Mid(list(Counter), 10, 1)
                        FirstLastA(iz) = Mid(list(Counter), 7, 1)
                        FirstLastA(it) = Mid(list(Counter), 4, 1)
                        FirstLastA(i) = Mid(list(Counter), 1, 1)

                        SecondLastA(ik) = Mid(list(Counter), 14, 1)
                        SecondLastA(iy) = Mid(list(Counter), 11, 1)
                        SecondLastA(iz) = Mid(list(Counter), 8, 1)
                        SecondLastA(it) = Mid(list(Counter), 5, 1)
                        SecondLastA(i) = Mid(list(Counter), 2, 1)

                        immi += 1

                        ' All five slot indices advance together, keeping each line's numbers in a
                        ' contiguous block of five.
                        i += 5
                        it += 5
                        iz += 5
                        iy += 5
                        ik += 5

                    Loop

                End Using

            End If

            ' Same parsing, but from the first line of the file, with no skip and without the
            ' per-column arrays.
            If Test_Mode = False Then

                Using sr As StreamReader = New StreamReader(My.Application.Info.DirectoryPath + _
                    "/" & "Database/MM_Drawings_Compare.txt")

                    Do While sr.Peek() >= 0

                        Counter += 1

                        list(Counter) = sr.ReadLine

                        BothLastA(i) = Mid(list(Counter), 1, 2)
                        BothLastA(it) = Mid(list(Counter), 4, 2)
                        BothLastA(iz) = Mid(list(Counter), 7, 2)
                        BothLastA(iy) = Mid(list(Counter), 10, 2)
                        BothLastA(ik) = Mid(list(Counter), 13, 2)

                        BothLast_PBA(immi) = Mid(list(Counter), 16, 2)

                        FirstLast_PBA(immi) = Mid(list(Counter), 16, 1)
                        SecondLast_PBA(immi) = Mid(list(Counter), 17, 1)

                        FirstLastA(ik) = Mid(list(Counter), 13, 1)
                        FirstLastA(iy) = Mid(list(Counter), 10, 1)
                        FirstLastA(iz) = Mid(list(Counter), 7, 1)
                        FirstLastA(it) = Mid(list(Counter), 4, 1)
                        FirstLastA(i) = Mid(list(Counter), 1, 1)

                        SecondLastA(ik) = Mid(list(Counter), 14, 1)
                        SecondLastA(iy) = Mid(list(Counter), 11, 1)
                        SecondLastA(iz) = Mid(list(Counter), 8, 1)
                        SecondLastA(it) = Mid(list(Counter), 5, 1)
                        SecondLastA(i) = Mid(list(Counter), 2, 1)

                        immi += 1

                        i += 5
                        it += 5
                        iz += 5
                        iy += 5
                        ik += 5

                    Loop

                End Using

            End If

        End If


    End Sub


End Class
