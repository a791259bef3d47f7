' Loads up to 29 saved filter answer files from the Database/Previous/TestMode folder beside the
' executable and shows them side by side in the dgvTMAA grid on the TestModeAnswersAll form. For
' each FilterN.txt that exists, every line is read into a local buffer, and its first three
' characters are copied into the matching saTMAA array, which is declared outside this class. The
' grid also gets a column named for that filter. After all files are read, 1000 rows are added,
' with row i holding i followed by entry i of each of the 29 saTMAA arrays, and the grid styling
' is applied last.
Imports System.IO
Public Class TestModeAnswersAllCode

    ''' <summary>
    ''' Every file is read before any row is added, so the saTMAA arrays are filled before the row
    ''' loop reads them. x, y, i and FilterFile are not declared here, so they keep their last
    ''' values after the call returns.
    ''' </summary>
    Public Sub LoadTestModeAnswersAll()
        ' Each buffer holds the raw lines of one filter file. Only the buffer matching the current
        ' file is written, and all of them are discarded when the method returns.
        Dim ArrayOfAnswers1() As String
        Dim ArrayOfAnswers2() As String
        Dim ArrayOfAnswers3() As String
        Dim ArrayOfAnswers4() As String
        Dim ArrayOfAnswers5() As String
        Dim ArrayOfAnswers6() As String
        Dim ArrayOfAnswers7() As String
        Dim ArrayOfAnswers8() As String
        Dim ArrayOfAnswers9() As String
        Dim ArrayOfAnswers10() As String
        Dim ArrayOfAnswers11() As String
        Dim ArrayOfAnswers12() As String
        Dim ArrayOfAnswers13() As String
        Dim ArrayOfAnswers14() As String
        Dim ArrayOfAnswers15() As String
        Dim ArrayOfAnswers16() As String
        Dim ArrayOfAnswers17() As String
        Dim ArrayOfAnswers18() As String
        Dim ArrayOfAnswers19() As String
        Dim ArrayOfAnswers20() As String
        Dim ArrayOfAnswers21() As String
        Dim ArrayOfAnswers22() As String
        Dim ArrayOfAnswers23() As String
        Dim ArrayOfAnswers24() As String
        Dim ArrayOfAnswers25() As String
        Dim ArrayOfAnswers26() As String
        Dim ArrayOfAnswers27() As String
        Dim ArrayOfAnswers28() As String
        Dim ArrayOfAnswers29() As String

        ' An upper bound of 100000 gives indexes 0 to 100000. Lines are stored from index 1, so
        ' index 0 stays Nothing and a file may hold at most 100000 lines.
        ReDim ArrayOfAnswers1(100000)
        ReDim ArrayOfAnswers2(100000)
        ReDim ArrayOfAnswers3(100000)
        ReDim ArrayOfAnswers4(100000)
        ReDim ArrayOfAnswers5(100000)
        ReDim ArrayOfAnswers6(100000)
        ReDim ArrayOfAnswers7(100000)
        ReDim ArrayOfAnswers8(100000)
        ReDim ArrayOfAnswers9(100000)
        ReDim ArrayOfAnswers10(100000)
        ReDim ArrayOfAnswers11(100000)
        ReDim ArrayOfAnswers12(100000)
        ReDim ArrayOfAnswers13(100000)
        ReDim ArrayOfAnswers14(100000)
        ReDim ArrayOfAnswers15(100000)
        ReDim ArrayOfAnswers16(100000)
        ReDim ArrayOfAnswers17(100000)
        ReDim ArrayOfAnswers18(100000)
        ReDim ArrayOfAnswers19(100000)
        ReDim ArrayOfAnswers20(100000)
        ReDim ArrayOfAnswers21(100000)
        ReDim ArrayOfAnswers22(100000)
        ReDim ArrayOfAnswers23(100000)
        ReDim ArrayOfAnswers24(100000)
        ReDim ArrayOfAnswers25(100000)
        ReDim ArrayOfAnswers26(100000)
        ReDim ArrayOfAnswers27(100000)
        ReDim ArrayOfAnswers28(100000)
        ReDim ArrayOfAnswers29(100000)

        ' x walks the filter numbers 1 to 29 in order. It is advanced at the bottom of the loop
        ' whether or not the file exists, so a missing file is simply skipped.
        x = 1
        Do Until x > 29
            ' Dir returns the file's name when it exists and an empty string otherwise, and Len
            ' turns that into a length, so any nonzero length counts as True. For example, if
            ' Filter3.txt is present, Len gives 11 and the block runs; if it is absent, Len gives
            ' 0 and the block is skipped.
            If Len(Dir(String.Format("{0}/Database/Previous/TestMode/Filter{1}.txt", My.Application.Info.DirectoryPath, x), vbNormal)) Then
                ' y copies x for use inside the read loop. The branches and the column header
                ' below test y, while the column index uses x, and both hold the same number here.
                y = x

                FilterFile = String.Format("Filter{0}.txt", x)

                ' Lets the form process pending messages between files, so the window keeps
                ' responding during a long load.
                Application.DoEvents()

                Dim ffile As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/" & FilterFile
                ' The Using block closes the reader at the end of each file, including when
                ' reading throws.
                Using sr As StreamReader = New StreamReader(ffile)
                    ' i counts lines from 1, so line n of the file lands at index n in both the
                    ' buffer and the saTMAA array.
                    i = 0
                    ' Peek returns -1 at end of file, so the loop stops after the last line. An
                    ' empty file reads no lines and therefore never sets its grid column here.
                    Do While sr.Peek() >= 0
                        i += 1
                        ' Only the branch whose number equals y matches, so exactly one ReadLine
                        ' runs per pass and the reader advances one line each time.
                        If y = 1 Then
                            ArrayOfAnswers1(i) = sr.ReadLine
                        End If
                        If y = 2 Then
                            ArrayOfAnswers2(i) = sr.ReadLine
                        End If
                        If y = 3 Then
                            ArrayOfAnswers3(i) = sr.ReadLine
                        End If
                        If y = 4 Then
                            ArrayOfAnswers4(i) = sr.ReadLine
                        End If
                        If y = 5 Then
                            ArrayOfAnswers5(i) = sr.ReadLine
                        End If
                        If y = 6 Then
                            ArrayOfAnswers6(i) = sr.ReadLine
                        End If
                        If y = 7 Then
                            ArrayOfAnswers7(i) = sr.ReadLine
                        End If
                        If y = 8 Then
                            ArrayOfAnswers8(i) = sr.ReadLine
                        End If
                        If y = 9 Then
                            ArrayOfAnswers9(i) = sr.ReadLine
                        End If
                        If y = 10 Then
                            ArrayOfAnswers10(i) = sr.ReadLine
                        End If
                        If y = 11 Then
                            ArrayOfAnswers11(i) = sr.ReadLine
                        End If
                        If y = 12 Then
                            ArrayOfAnswers12(i) = sr.ReadLine
                        End If
                        If y = 13 Then
                            ArrayOfAnswers13(i) = sr.ReadLine
                        End If
                        If y = 14 Then
                            ArrayOfAnswers14(i) = sr.ReadLine
                        End If
                        If y = 15 Then
                            ArrayOfAnswers15(i) = sr.ReadLine
                        End If
                        If y = 16 Then
                            ArrayOfAnswers16(i) = sr.ReadLine
                        End If
                        If y = 17 Then
                            ArrayOfAnswers17(i) = sr.ReadLine
                        End If
                        If y = 18 Then
                            ArrayOfAnswers18(i) = sr.ReadLine
                        End If
                        If y = 19 Then
                            ArrayOfAnswers19(i) = sr.ReadLine
                        End If
                        If y = 20 Then
                            ArrayOfAnswers20(i) = sr.ReadLine
                        End If
                        If y = 21 Then
                            ArrayOfAnswers21(i) = sr.ReadLine
                        End If
                        If y = 22 Then
                            ArrayOfAnswers22(i) = sr.ReadLine
                        End If
                        If y = 23 Then
                            ArrayOfAnswers23(i) = sr.ReadLine
                        End If
                        If y = 24 Then
                            ArrayOfAnswers24(i) = sr.ReadLine
                        End If
                        If y = 25 Then
                            ArrayOfAnswers25(i) = sr.ReadLine
                        End If
                        If y = 26 Then
                            ArrayOfAnswers26(i) = sr.ReadLine
                        End If
                        If y = 27 Then
                            ArrayOfAnswers27(i) = sr.ReadLine
                        End If
                        If y = 28 Then
                            ArrayOfAnswers28(i) = sr.ReadLine
                        End If
                        If y = 29 Then
                            ArrayOfAnswers29(i) = sr.ReadLine
                        End If
                        ' Keeps only the first three characters of the stored line. Mid returns
                        ' the whole line when it is shorter, so a line "AB" stays "AB" and "ABCDE"
                        ' becomes "ABC".
                        If y = 1 Then
                            saTMAA1(i) = Mid(ArrayOfAnswers1(i), 1, 3)
                        End If
                        If y = 2 Then
                            saTMAA2(i) = Mid(ArrayOfAnswers2(i), 1, 3)
                        End If
                        If y = 3 Then
                            saTMAA3(i) = Mid(ArrayOfAnswers3(i), 1, 3)
                        End If
                        If y = 4 Then
                            saTMAA4(i) = Mid(ArrayOfAnswers4(i), 1, 3)
                        End If
                        If y = 5 Then
                            saTMAA5(i) = Mid(ArrayOfAnswers5(i), 1, 3)
                        End If
                        If y = 6 Then
                            saTMAA6(i) = Mid(ArrayOfAnswers6(i), 1, 3)
                        End If
                        If y = 7 Then
                            saTMAA7(i) = Mid(ArrayOfAnswers7(i), 1, 3)
                        End If
                        If y = 8 Then
                            saTMAA8(i) = Mid(ArrayOfAnswers8(i), 1, 3)
                        End If
                        If y = 9 Then
                            saTMAA9(i) = Mid(ArrayOfAnswers9(i), 1, 3)
                        End If
                        If y = 10 Then
                            saTMAA10(i) = Mid(ArrayOfAnswers10(i), 1, 3)
                        End If
                        If y = 11 Then
                            saTMAA11(i) = Mid(ArrayOfAnswers11(i), 1, 3)
                        End If
                        If y = 12 Then
                            saTMAA12(i) = Mid(ArrayOfAnswers12(i), 1, 3)
                        End If
                        If y = 13 Then
                            saTMAA13(i) = Mid(ArrayOfAnswers13(i), 1, 3)
                        End If
                        If y = 14 Then
                            saTMAA14(i) = Mid(ArrayOfAnswers14(i), 1, 3)
                        End If
                        If y = 15 Then
                            saTMAA15(i) = Mid(ArrayOfAnswers15(i), 1, 3)
                        End If
                        If y = 16 Then
                            saTMAA16(i) = Mid(ArrayOfAnswers16(i), 1, 3)
                        End If
                        If y = 17 Then
                            saTMAA17(i) = Mid(ArrayOfAnswers17(i), 1, 3)
                        End If
                        If y = 18 Then
                            saTMAA18(i) = Mid(ArrayOfAnswers18(i), 1, 3)
                        End If
                        If y = 19 Then
                            saTMAA19(i) = Mid(ArrayOfAnswers19(i), 1, 3)
                        End If
                        If y = 20 Then
                            saTMAA20(i) = Mid(ArrayOfAnswers20(i), 1, 3)
                        End If
                        If y = 21 Then
                            saTMAA21(i) = Mid(ArrayOfAnswers21(i), 1, 3)
                        End If
                        If y = 22 Then
                            saTMAA22(i) = Mid(ArrayOfAnswers22(i), 1, 3)
                        End If
                        If y = 23 Then
                            saTMAA23(i) = Mid(ArrayOfAnswers23(i), 1, 3)
                        End If
                        If y = 24 Then
                            saTMAA24(i) = Mid(ArrayOfAnswers24(i), 1, 3)
                        End If
                        If y = 25 Then
                            saTMAA25(i) = Mid(ArrayOfAnswers25(i), 1, 3)
                        End If
                        If y = 26 Then
                            saTMAA26(i) = Mid(ArrayOfAnswers26(i), 1, 3)
                        End If
                        If y = 27 Then
                            saTMAA27(i) = Mid(ArrayOfAnswers27(i), 1, 3)
                        End If
                        If y = 28 Then
                            saTMAA28(i) = Mid(ArrayOfAnswers28(i), 1, 3)
                        End If
                        If y = 29 Then
                            saTMAA29(i) = Mid(ArrayOfAnswers29(i), 1, 3)
                        End If
                        ' Runs on every line read, but each pass sets the same values, so the
                        ' effect is the same as setting them once per file.
                        With TestModeAnswersAll.dgvTMAA
                            .DefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Bold)
                            ' Column 0 is left for the row number, so filter y occupies column y
                            ' and the grid needs y+1 columns. With Filter1 and Filter3 present but
                            ' Filter2 missing, the count becomes 2 and then 4, and column 2 gets
                            ' no header from this method.
                            .ColumnCount = y + 1
                            ' The header reads like "Filter3:". Because x equals y here, the
                            ' header always names the filter whose data fills that column.
                            .Columns(x).Name = "Filter" & y & ":"
                        End With
                    Loop
                End Using
            End If
            x += 1
        Loop


        ' Always adds 1000 rows regardless of file lengths. Lines past 1000 are stored but not
        ' shown, and rows beyond a file's last line show whatever the saTMAA arrays hold at those
        ' indexes, since this method never clears them.
        i = 1
        Dim row As String()
        Do Until i > 1000
            ' The first cell is the row number i as a string, followed by entry i of every saTMAA
            ' array in filter order. This matches the column layout built above, where filter y
            ' sits in column y.
            row = New String() {i, saTMAA1(i), saTMAA2(i), saTMAA3(i), saTMAA4(i), saTMAA5(i), saTMAA6(i), saTMAA7(i), saTMAA8(i), saTMAA9(i), saTMAA10(i), saTMAA11(i), saTMAA12(i), saTMAA13(i), saTMAA14(i), saTMAA15(i), saTMAA16(i), saTMAA17(i), saTMAA18(i), saTMAA19(i), saTMAA20(i), saTMAA21(i), saTMAA22(i), saTMAA23(i), saTMAA24(i), saTMAA25(i), saTMAA26(i), saTMAA27(i), saTMAA28(i), saTMAA29(i)}
            TestModeAnswersAll.dgvTMAA.Rows.Add(row)
            i += 1
        Loop
        ' Styling is applied after the rows are added. The header font, grid colours, full-row
        ' selection and alternating row colours do not depend on the loaded data.
        With TestModeAnswersAll.dgvTMAA
            .ColumnHeadersDefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Bold)
            .GridColor = Color.Black
            .BackgroundColor = Color.LightGray
            .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowsDefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
    End Sub
End Class
