Imports System.IO

''' <summary>
''' Builds per-position draw statistics and writes them into the grids on frmSYDEDEX.
''' </summary>
Public Class Stats
    ''' <summary>
    ''' Fills all statistics grids from PBCompareFile. It works only while TabStats_Updated is False
    ''' and sets the flag at the end, so the grids are built once.
    ''' </summary>
    Public Sub GetUpdateStats()
        ' Count1 ends up as the length of the longest of the four pair lists and sets how many
        ' rows DgvPairs gets. It starts at 0, so when no adjacent pair is ever found, no pair rows
        ' are added.
        Dim Count1 As Integer
        ' The flag is set to True only at the very end. If any step throws before then, the flag
        ' stays False and the next call starts the whole build again, adding rows to grids that
        ' may already hold some from the interrupted run.
        If TabStats_Updated = False Then
            ' These per-line buffers are indexed by the 1-based line counter, so index 0 is never
            ' used and up to 10001 lines fit. A draw file with more lines than that raises
            ' IndexOutOfRangeException when the next line is stored.
            Dim NumTotalDraw(10001) As String
            ' Only indexes 1 to 6 are used: the five white-ball fields and the sixth field of the
            ' current line. All six are overwritten on every line.
            Dim WordArray(7) As String
            Dim WordArrayC(10001) As String
            Dim WordArrayD(10001) As String
            Dim WordArrayE(10001) As String
            Dim WordArrayF(10001) As String
            Dim WordArrayG(10001) As String
            Dim WordArrayH(10001) As String
            Dim WordArrayI(10001) As String
            ' Each of these small buffers belongs to one pass and holds fields of the line being
            ' read. Most use a single index, such as WordArrayK(1) for the WB1 field in the
            ' first-appearance scan.
            Dim WordArrayJ(7) As String
            Dim WordArrayK(7) As String
            Dim WordArrayL(7) As String
            Dim WordArrayM(7) As String
            Dim WordArrayN(7) As String
            Dim WordArrayO(7) As String
            Dim WordArrayP(7) As String
            Dim WordArrayQ(7) As String
            Dim WordArrayR(7) As String
            Dim WordArrayS(7) As String
            Dim WordArrayT(7) As String
            Dim WordArrayU(7) As String
            ' Filled per value 1 to 70. B to F take a value's average gap as it stood at the last
            ' line it appeared in WB1 to WB5, and G to K take the line number where the value
            ' first appears in WB1 to WB5.
            Dim NumCountWordB(100) As String
            Dim NumCountWordC(100) As String
            Dim NumCountWordD(100) As String
            Dim NumCountWordE(100) As String
            Dim NumCountWordF(100) As String
            Dim NumCountWordG(100) As String
            Dim NumCountWordH(100) As String
            Dim NumCountWordI(100) As String
            Dim NumCountWordJ(100) As String
            Dim NumCountWordK(100) As String
            ' The T arrays hold total draws divided by (count plus first-line index), and the A
            ' arrays hold total draws divided by (count plus average gap), one pair per white-ball
            ' position. Because they are Integer, every quotient assigned to them is rounded to a
            ' whole number at once.
            Dim HotColdNumT1(70) As Integer
            Dim HotColdNumA1(70) As Integer
            Dim HotColdNumT2(70) As Integer
            Dim HotColdNumA2(70) As Integer
            Dim HotColdNumT3(70) As Integer
            Dim HotColdNumA3(70) As Integer
            Dim HotColdNumT4(70) As Integer
            Dim HotColdNumA4(70) As Integer
            Dim HotColdNumT5(70) As Integer
            Dim HotColdNumA5(70) As Integer
            ' Per-value sums that feed the divisions above. They are Integer too, so a fractional
            ' average gap added into an A sum is rounded when stored.
            Dim HCNAddT1(70) As Integer
            Dim HCNAddT2(70) As Integer
            Dim HCNAddT3(70) As Integer
            Dim HCNAddT4(70) As Integer
            Dim HCNAddT5(70) As Integer
            Dim HCNAddA1(70) As Integer
            Dim HCNAddA2(70) As Integer
            Dim HCNAddA3(70) As Integer
            Dim HCNAddA4(70) As Integer
            Dim HCNAddA5(70) As Integer
            ' T minus A for each value and position. Its size decides whether the value is
            ' labelled hot, cold or neutral.
            Dim SubPrec1(70) As Integer
            Dim SubPrec2(70) As Integer
            Dim SubPrec3(70) As Integer
            Dim SubPrec4(70) As Integer
            Dim SubPrec5(70) As Integer
            ' Filter counts for the six fields, indexed by value. Only indexes 1 to 70 are ever
            ' written, yet each array is allocated at its full length of ten million and one
            ' Integers, about 40 MB apiece, on every call that gets past the flag check.
            Dim HCNAdd1(10000000) As Integer
            Dim HCNAdd2(10000000) As Integer
            Dim HCNAdd3(10000000) As Integer
            Dim HCNAdd4(10000000) As Integer
            Dim HCNAdd5(10000000) As Integer
            Dim HCNAdd6(10000000) As Integer
            Dim WordArrayV(7) As String
            Dim WordArrayW(7) As String
            Dim WordArrayX(7) As String
            Dim WordArrayY(7) As String
            Dim WordArrayZ(7) As String
            Dim WordArrayAA(7) As String
            ' Holds every line of the filter file by 1-based index, so a filter file longer than
            ' 1000001 lines would run past its end.
            Dim WordArrayAC(1000001) As String
            Dim fname As String
            ' Receives a tally of sixth-field values from 1 to 25 during the count pass. No grid
            ' filled in this method shows it.
            Dim WordArrayH2H(40) As String
            ' Only index 7 is used, to carry the draw date of the current history line.
            Dim PairHold(25) As String
            ' Holds every line read for the history grid, again by 1-based index.
            Dim WordArrayAD(10000001) As String
            Dim WordArrayAE(7) As String

            ' This runs on the UI thread. DoEvents lets the label repaint and the window respond
            ' between long steps.
            frmSYDEDEX.Label5.Text = "Updating Stats (Please Wait)..."
            ' Without this call, the label text set just above would not repaint until the whole
            ' method returned.
            Application.DoEvents()

            'First Lets get the file length.
            DbCountStats(PBCompareFile)
            ' Later loops read exactly this many lines with LineInput, so the draw file must hold
            ' at least that many. Reading past its end raises an error.
            FileLengthStats = CInt(CountTotalStats)

            ' FileDel is not declared in this method, so the path stays in shared state after the
            ' call. The path is built with a forward slash, which Windows file APIs accept
            ' alongside backslashes.
            FileDel = String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, "History_Results.txt")
            If File.Exists(FileDel) Then
                ' History_Results.txt is removed every time the stats are rebuilt.
                File.Delete(FileDel)
            End If

            'Setup Grids-------------------------------------------------------------------------
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (1 of 14)"
            ' Each numbered step updates the label and then pumps messages, so the user sees
            ' progress through the fourteen stages.
            Application.DoEvents()

            ' Setting ColumnCount creates the columns before they are named. Rows added later must
            ' list their cells in the same order as these names: value, the WB1 to WB5 counts,
            ' then their sum.
            With frmSYDEDEX.DgvCounts
                .ColumnCount = 7
                .Columns(0).Name = "Number:"
                .Columns(1).Name = "WB1:"
                .Columns(2).Name = "WB2:"
                .Columns(3).Name = "WB3:"
                .Columns(4).Name = "WB4:"
                .Columns(5).Name = "WB5:"
                .Columns(6).Name = "Total:"
            End With
            ' Shows the filter-file counts. The seventh column carries HCNAdd6, the count for the
            ' sixth field.
            With frmSYDEDEX.DgvSCount
                .ColumnCount = 7
                .Columns(0).Name = "Number:"
                .Columns(1).Name = "WB1:"
                .Columns(2).Name = "WB2:"
                .Columns(3).Name = "WB3:"
                .Columns(4).Name = "WB4:"
                .Columns(5).Name = "WB5:"
                .Columns(6).Name = "MB:"
            End With
            ' The rows later added here carry NumCountWordG to K, the first-line indexes from the
            ' scans, one per position. The gap values go to DgvValue instead.
            With frmSYDEDEX.DgvAverages
                .ColumnCount = 6
                .Columns(0).Name = "Number:"
                .Columns(1).Name = "WB1:"
                .Columns(2).Name = "WB2:"
                .Columns(3).Name = "WB3:"
                .Columns(4).Name = "WB4:"
                .Columns(5).Name = "WB5:"
            End With
            ' Rows here carry NumberPrec1 to 5, the average gaps per position, and their
            ' whole-number sum in Total.
            With frmSYDEDEX.DgvValue
                .ColumnCount = 7
                .Columns(0).Name = "Number:"
                .Columns(1).Name = "WB1:"
                .Columns(2).Name = "WB2:"
                .Columns(3).Name = "WB3:"
                .Columns(4).Name = "WB4:"
                .Columns(5).Name = "WB5:"
                .Columns(6).Name = "Total:"
            End With
            ' Rows here carry ProbAverage1X to 5X for each position, after RoundUp with zero
            ' digits.
            With frmSYDEDEX.DgbProbability
                .ColumnCount = 6
                .Columns(0).Name = "Number:"
                .Columns(1).Name = "WB1:"
                .Columns(2).Name = "WB2:"
                .Columns(3).Name = "WB3:"
                .Columns(4).Name = "WB4:"
                .Columns(5).Name = "WB5:"
            End With
            ' This grid gets columns and styling in this method, but no rows are added to it here.
            With frmSYDEDEX.DgvHotCold
                .ColumnCount = 14
                .Columns(0).Name = "Number:"
                .Columns(1).Name = "Actual:"
                .Columns(2).Name = "Expected:"
                .Columns(3).Name = "H1:"
                .Columns(4).Name = "H2:"
                .Columns(5).Name = "H3:"
                .Columns(6).Name = "H4:"
                .Columns(7).Name = "H5:"
                .Columns(8).Name = "C1:"
                .Columns(9).Name = "C2:"
                .Columns(10).Name = "C3:"
                .Columns(11).Name = "C4:"
                .Columns(12).Name = "C5:"
                .Columns(13).Name = "Neutral:"
            End With
            ' For each value, every per-position grid shows Actual from HotColdNumT and Expected
            ' from HotColdNumA. It also shows the value itself in whichever of Hot, Cold or
            ' Neutral it was placed in.
            With frmSYDEDEX.DgvHotColdWB1
                .ColumnCount = 6
                .Columns(0).Name = "Number:"
                .Columns(1).Name = "Actual:"
                .Columns(2).Name = "Expected:"
                .Columns(3).Name = "Hot:"
                .Columns(4).Name = "Cold:"
                .Columns(5).Name = "Neutral:"
            End With
            With frmSYDEDEX.DgvHotColdWB2
                .ColumnCount = 6
                .Columns(0).Name = "Number:"
                .Columns(1).Name = "Actual:"
                .Columns(2).Name = "Expected:"
                .Columns(3).Name = "Hot:"
                .Columns(4).Name = "Cold:"
                .Columns(5).Name = "Neutral:"
            End With
            With frmSYDEDEX.DgvHotColdWB3
                .ColumnCount = 6
                .Columns(0).Name = "Number:"
                .Columns(1).Name = "Actual:"
                .Columns(2).Name = "Expected:"
                .Columns(3).Name = "Hot:"
                .Columns(4).Name = "Cold:"
                .Columns(5).Name = "Neutral:"
            End With
            With frmSYDEDEX.DgvHotColdWB4
                .ColumnCount = 6
                .Columns(0).Name = "Number:"
                .Columns(1).Name = "Actual:"
                .Columns(2).Name = "Expected:"
                .Columns(3).Name = "Hot:"
                .Columns(4).Name = "Cold:"
                .Columns(5).Name = "Neutral:"
            End With
            With frmSYDEDEX.DgvHotColdWB5
                .ColumnCount = 6
                .Columns(0).Name = "Number:"
                .Columns(1).Name = "Actual:"
                .Columns(2).Name = "Expected:"
                .Columns(3).Name = "Hot:"
                .Columns(4).Name = "Cold:"
                .Columns(5).Name = "Neutral:"
            End With
            ' Column n lists pairs found with the first number in WB n and the second in WB n+1.
            With frmSYDEDEX.DgvPairs
                .ColumnCount = 4
                .Columns(0).Name = "Pair 1:"
                .Columns(1).Name = "Pair 2:"
                .Columns(2).Name = "Pair 3:"
                .Columns(3).Name = "Pair 4:"
            End With
            ' Row cells follow this order: the ten-character date field, then the six two-digit
            ' fields of the line.
            With frmSYDEDEX.DgvHistory
                .ColumnCount = 7
                .Columns(0).Name = "Draw Date:"
                .Columns(1).Name = "WB1:"
                .Columns(2).Name = "WB2:"
                .Columns(3).Name = "WB3:"
                .Columns(4).Name = "WB4:"
                .Columns(5).Name = "WB5:"
                .Columns(6).Name = "MB:"
            End With

            'Lets Calculate for History S Totals------------------------------------------

            'Filtered S Count----------------------------------------------------------------------------
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (2 of 14)"
            Application.DoEvents()

            ' This step is optional. When no filter file is found, every HCNAdd count stays 0 and
            ' DgvSCount shows zeros.
            Dim PreFilterCheckName As String = "lotto_filter0.txt"
            ' Only this one fixed file name is checked. The path is rebuilt from the application
            ' folder each time.
            If File.Exists(My.Application.Info.DirectoryPath & "/Database/Filters/" & PreFilterCheckName) Then
                fname = PreFilterCheckName
                ' i, x and y are not declared in this method, so they are shared counters. Each
                ' pass sets them before use because an earlier pass leaves them at its end value.
                i = 0
                ' The filter file is read line by line until the end. Only the count arrays are
                ' kept after it closes.
                Using objReader As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & fname)
                    ' Peek returns -1 at the end of the stream, so the loop stops after the last
                    ' line. An empty filter file adds no counts at all.
                    Do While objReader.Peek() >= 0
                        i += 1
                        ' Each line is kept in the buffer, but only the six fields cut from it
                        ' below affect the counts.
                        WordArrayAC(i) = objReader.ReadLine()
                        ' Each line holds two-digit numbers at columns 1, 4, 7, 10, 13 (WB1 to
                        ' WB5) and 16 (the sixth ball), with one separator between them. Val of a
                        ' short or non-numeric field is 0, which matches no value from 1 to 70, so
                        ' that field is not counted.
                        WordArrayAA(6) = Mid(WordArrayAC(i), 16, 2)
                        WordArrayZ(5) = Mid(WordArrayAC(i), 13, 2)
                        WordArrayY(4) = Mid(WordArrayAC(i), 10, 2)
                        WordArrayX(3) = Mid(WordArrayAC(i), 7, 2)
                        WordArrayW(2) = Mid(WordArrayAC(i), 4, 2)
                        WordArrayV(1) = Mid(WordArrayAC(i), 1, 2)

                        x = 1
                        ' Increments the filter count for each of the six fields by its value.
                        ' Fields outside 1 to 70 are skipped, so the sixth field is also counted
                        ' only up to 70.
                        Do Until x > 70
                            If Val(WordArrayV(1)) = x Then
                                HCNAdd1(x) += 1
                            End If
                            If Val(WordArrayW(2)) = x Then
                                HCNAdd2(x) += 1
                            End If
                            If Val(WordArrayX(3)) = x Then
                                HCNAdd3(x) += 1
                            End If
                            If Val(WordArrayY(4)) = x Then
                                HCNAdd4(x) += 1
                            End If
                            If Val(WordArrayZ(5)) = x Then
                                HCNAdd5(x) += 1
                            End If
                            If Val(WordArrayAA(6)) = x Then
                                HCNAdd6(x) += 1
                            End If
                            x += 1
                        Loop
                        ' Pumps messages once per filter line, so a long filter file does not
                        ' freeze the window.
                        Application.DoEvents()
                    Loop
                End Using
                i = 0
            Else
                i = 0
            End If

            ' A fresh free file number is used for the draw file. All passes below reuse it, each
            ' one closing the file before the next FileOpen.
            FileNumber = FreeFile()
            'Count
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (3 of 14)"
            Application.DoEvents()

            ' Opens the draw file in sequential Input mode. LineInput below reads one text line
            ' per call, without its line break.
            FileOpen(FileNumber, String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, PBCompareFile), OpenMode.Input)
            ' Counts how often each value 1 to 70 appears in each white-ball position. Example: a
            ' line with 05 as WB1 adds 1 to FirstNumberTotal(5).
            For i = 1 To FileLengthStats
                ' Each line is stored by its 1-based line number. The Mid calls below assume every
                ' line uses the same fixed-column layout.
                NumTotalDraw(i) = LineInput(FileNumber)

                ' Mid is 1-based. Column 16 for two characters is the sixth field, and the others
                ' step back by three columns each, down to WB1 at column 1.
                WordArray(6) = Mid(NumTotalDraw(i), 16, 2)
                WordArray(5) = Mid(NumTotalDraw(i), 13, 2)
                WordArray(4) = Mid(NumTotalDraw(i), 10, 2)
                WordArray(3) = Mid(NumTotalDraw(i), 7, 2)
                WordArray(2) = Mid(NumTotalDraw(i), 4, 2)
                WordArray(1) = Mid(NumTotalDraw(i), 1, 2)

                ' Each of the five fields is tested against every value from 1 to 70, so a field
                ' adds to its position's total only when it parses to a whole number in that
                ' range. Example: "07" has Val 7 and adds 1 at index 7, and "7a" also has Val 7
                ' because Val stops at the first non-digit.
                y = 1
                Do Until y > 70
                    If Val(WordArray(1)) = y Then
                        ' FirstNumberTotal and the other four totals are not declared here and are
                        ' not cleared in this method, so the counts add to whatever those arrays
                        ' already hold.
                        FirstNumberTotal(y) += 1
                    End If
                    If Val(WordArray(2)) = y Then
                        SecondNumberTotal(y) += 1
                    End If
                    If Val(WordArray(3)) = y Then
                        ThirdNumberTotal(y) += 1
                    End If
                    If Val(WordArray(4)) = y Then
                        ForthNumberTotal(y) += 1
                    End If
                    If Val(WordArray(5)) = y Then
                        FifthNumberTotal(y) += 1
                    End If
                    y += 1
                Loop

                ' The sixth field is tallied only for values 1 to 25. Higher values are read but
                ' not counted here.
                x = 1
                Do Until x > 25
                    If Val(WordArray(6)) = x Then
                        WordArrayH2H(x) += 1
                    End If
                    x += 1
                Loop

                'Calculate loop
                x = 1
                ' NumberPrec is the average number of draws between appearances, computed as total
                ' draws divided by the count so far. It is recomputed for all 70 numbers on every
                ' line, so only the values after the last line reach the grids. Example: 500 draws
                ' with 25 appearances in WB1 gives 20.
                Do Until x > 70
                    NumberPrec1(x) = If(Val(FirstNumberTotal(x)) = 0, 0, Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(FirstNumberTotal(x))))
                    ' Only the value actually in WB1 on this line gets its gap copied, so
                    ' NumCountWordB keeps the gap as it stood at the last line that value appeared
                    ' in. Example: with 500 total draws and a value seen 10 times by its last
                    ' line, its slot holds 50.
                    If x = Val(WordArray(1)) Then
                        NumCountWordB(x) = NumberPrec1(x)
                    End If
                    NumberPrec2(x) = If(Val(SecondNumberTotal(x)) = 0, 0, Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(SecondNumberTotal(x))))
                    If x = Val(WordArray(2)) Then
                        NumCountWordC(x) = NumberPrec2(x)
                    End If
                    NumberPrec3(x) = If(Val(ThirdNumberTotal(x)) = 0, 0, Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(ThirdNumberTotal(x))))
                    If x = Val(WordArray(3)) Then
                        NumCountWordD(x) = NumberPrec3(x)
                    End If
                    NumberPrec4(x) = If(Val(ForthNumberTotal(x)) = 0, 0, Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(ForthNumberTotal(x))))
                    If x = Val(WordArray(4)) Then
                        NumCountWordE(x) = NumberPrec4(x)
                    End If
                    NumberPrec5(x) = If(Val(FifthNumberTotal(x)) = 0, 0, Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(FifthNumberTotal(x))))
                    If x = Val(WordArray(5)) Then
                        NumCountWordF(x) = NumberPrec5(x)
                    End If
                    If NumberPrec1(x) <= 0 Then
                        NumberPrec1(x) = 0
                    End If
                    If NumberPrec2(x) <= 0 Then
                        NumberPrec2(x) = 0
                    End If
                    If NumberPrec3(x) <= 0 Then
                        NumberPrec3(x) = 0
                    End If
                    If NumberPrec4(x) <= 0 Then
                        NumberPrec4(x) = 0
                    End If
                    If NumberPrec5(x) <= 0 Then
                        NumberPrec5(x) = 0
                    End If
                    x += 1
                Loop

                ' This loop does no counting. It only pumps window messages 70 times per line so
                ' the form stays responsive during the read.
                x = 1
                Do Until x > 70
                    Application.DoEvents()
                    x += 1
                Loop
            Next i
            ' The file number is closed here so the next pass can open the same number again.
            FileClose(FileNumber)

            'History '-------------------------------------------------------------------

            Dim x_count As Integer = 1
            ' lnc counts the lines read without a match in the current pass over the file.
            Dim lnc As Integer

            ' In this scan, x is the slot index and x_count is the value searched. Both start at 1
            ' and advance together, so NumCountWordG(v) receives the first line whose WB1 field is
            ' v.
            x = 1
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (4 of 14)"
            Application.DoEvents()

getcell1:   lnc = 0
            FileOpen(FileNumber, String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, PBCompareFile), OpenMode.Input)
            ' This scan loops to CountTotalStats directly. FileLengthStats holds the same count
            ' converted to Integer.
            For i = 1 To CountTotalStats
                WordArrayC(i) = LineInput(FileNumber)
                WordArrayK(1) = Mid(WordArrayC(i), 1, 2)

                ' A blank or non-numeric WB1 field parses to 0 and never matches, since x_count
                ' starts at 1.
                If Val(WordArrayK(1)) = x_count Then
                    ' i is the 1-based line number of the first match, counted from the top of the
                    ' file.
                    NumCountWordG(x) = i
                    x_count = x_count + 1
                    x = x + 1
                    FileClose(FileNumber)
                    ' The file is closed before every GoTo because FileOpen on a file number that
                    ' is still open raises a runtime error.
                    GoTo getcell1
                Else
                    lnc = lnc + 1

                    ' lnc counts lines that did not match. When it reaches CountTotalStats, the
                    ' current value never appears in this position. Its slot stays empty and the
                    ' scan moves on to the next value.
                    If lnc = CountTotalStats Then
                        ' The scan stops once 70 is reached with no match. If 70 does match,
                        ' x_count becomes 71, and one more full pass finds nothing, which ends the
                        ' loop.
                        If x_count < 70 Then
                            x_count = x_count + 1
                            x = x + 1
                            FileClose(FileNumber)
                            GoTo getcell1
                        End If
                    End If
                End If
            Next
            ' Reached only when a full pass ends without any jump, which happens when the value
            ' searched is 70 or more and no line matches it.
            FileClose(FileNumber)

            ' Each later scan starts both its value and its slot at its position number (2, 3, 4,
            ' 5). Values below that start are never searched in that position, and their slots in
            ' NumCountWordH to K are left unset.
            x_count = 2
            x = 2

            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (5 of 14)"
            Application.DoEvents()

' Same search as the WB1 scan, on the field at column 4, filling NumCountWordH.
G1:         lnc = 0
            FileOpen(FileNumber, String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, PBCompareFile), OpenMode.Input)
            For i = 1 To CountTotalStats
                WordArrayD(i) = LineInput(FileNumber)
                WordArrayL(1) = Mid(WordArrayD(i), 4, 2)

                If Val(WordArrayL(1)) = x_count Then
                    NumCountWordH(x) = i
                    x_count = x_count + 1
                    x = x + 1
                    FileClose(FileNumber)
                    GoTo G1
                Else
                    lnc = lnc + 1

                    If lnc = CountTotalStats Then
                        If x_count < 70 Then
                            x_count = x_count + 1
                            x = x + 1
                            FileClose(FileNumber)
                            GoTo G1
                        End If
                    End If
                End If
            Next
            FileClose(FileNumber)

            x_count = 3
            x = 3

            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (6 of 14)"
            Application.DoEvents()

' Same search on the field at column 7, filling NumCountWordI. This scan also pumps messages on
' every non-matching line.
G2:         lnc = 0
            FileOpen(FileNumber, String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, PBCompareFile), OpenMode.Input)
            For i = 1 To CountTotalStats
                WordArrayE(i) = LineInput(FileNumber)
                WordArrayM(1) = Mid(WordArrayE(i), 7, 2)

                If Val(WordArrayM(1)) = x_count Then
                    NumCountWordI(x) = i
                    x_count = x_count + 1
                    x = x + 1
                    FileClose(FileNumber)
                    GoTo G2
                Else
                    Application.DoEvents()

                    lnc = lnc + 1

                    If lnc = CountTotalStats Then
                        If x_count < 70 Then
                            x_count = x_count + 1
                            x = x + 1
                            FileClose(FileNumber)
                            GoTo G2
                        End If
                    End If
                End If
            Next
            FileClose(FileNumber)

            x_count = 4
            x = 4

            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (7 of 14)"
            Application.DoEvents()

' Same search on the field at column 10, filling NumCountWordJ.
G3:         lnc = 0
            FileOpen(FileNumber, String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, PBCompareFile), OpenMode.Input)
            For i = 1 To CountTotalStats
                WordArrayF(i) = LineInput(FileNumber)
                WordArrayN(1) = Mid(WordArrayF(i), 10, 2)

                If Val(WordArrayN(1)) = x_count Then
                    NumCountWordJ(x) = i
                    x_count = x_count + 1
                    x = x + 1
                    FileClose(FileNumber)
                    GoTo G3
                Else
                    Application.DoEvents()

                    lnc = lnc + 1

                    If lnc = CountTotalStats Then
                        If x_count < 70 Then
                            x_count = x_count + 1
                            x = x + 1
                            FileClose(FileNumber)
                            GoTo G3
                        End If
                    End If
                End If
            Next
            FileClose(FileNumber)

            x_count = 5
            x = 5

            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (8 of 14)"
            Application.DoEvents()

' Same search on the field at column 13, filling NumCountWordK.
G4:         lnc = 0
            FileOpen(FileNumber, String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, PBCompareFile), OpenMode.Input)
            For i = 1 To CountTotalStats
                WordArrayG(i) = LineInput(FileNumber)
                WordArrayO(1) = Mid(WordArrayG(i), 13, 2)

                If Val(WordArrayO(1)) = x_count Then
                    NumCountWordK(x) = i
                    x_count = x_count + 1
                    x = x + 1
                    FileClose(FileNumber)
                    Application.DoEvents()
                    GoTo G4
                Else
                    Application.DoEvents()

                    lnc = lnc + 1

                    If lnc = CountTotalStats Then
                        If x_count < 70 Then
                            x_count = x_count + 1
                            x = x + 1
                            FileClose(FileNumber)
                            GoTo G4
                        End If
                    End If
                End If
            Next
            FileClose(FileNumber)

            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (9 of 14)"
            Application.DoEvents()

            ' This runs after the count pass has finished, so the totals and gaps it divides are
            ' full-file values.
            x = 1
            Do Until x > 70
                ' This uses the final NumberPrec, so the result is count divided by the rounded
                ' average gap. Example: 25 appearances and a gap of 20 give 1.25. Any result of
                ' zero or less is stored as "0".
                ProbAverage1X(x) = Math.Abs(Val(FirstNumberTotal(x)) / NumberPrec1(x))
                ProbAverage2X(x) = Math.Abs(Val(SecondNumberTotal(x)) / NumberPrec2(x))
                ProbAverage3X(x) = Math.Abs(Val(ThirdNumberTotal(x)) / NumberPrec3(x))
                ProbAverage4X(x) = Math.Abs(Val(ForthNumberTotal(x)) / NumberPrec4(x))
                ProbAverage5X(x) = Math.Abs(Val(FifthNumberTotal(x)) / NumberPrec5(x))
                ' The ProbAverage values are read through Val here, so they are treated as text.
                ' Any that does not parse to a positive number is replaced by the text "0".
                If Val(ProbAverage1X(x)) <= 0 Then
                    ProbAverage1X(x) = "0"
                End If
                If Val(ProbAverage2X(x)) <= 0 Then
                    ProbAverage2X(x) = "0"
                End If
                If Val(ProbAverage3X(x)) <= 0 Then
                    ProbAverage3X(x) = "0"
                End If
                If Val(ProbAverage4X(x)) <= 0 Then
                    ProbAverage4X(x) = "0"
                End If
                If Val(ProbAverage5X(x)) <= 0 Then
                    ProbAverage5X(x) = "0"
                End If
                x += 1
            Loop

            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (10 of 14)"
            Application.DoEvents()

            ' The previous file was closed, so FreeFile returns an unused number again for this
            ' pass.
            FileNumber = FreeFile()
            FileOpen(FileNumber, String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, PBCompareFile), OpenMode.Input)
            ' Hot/cold pass. HCNAddT adds a number's count to its first-line index, and HCNAddA
            ' adds its count to its average gap. Each is then turned into total draws divided by
            ' that sum. Both use the finished full-file totals, so every line that repeats a
            ' number produces the same result for it.
            For i = 1 To FileLengthStats
                WordArrayH(i) = LineInput(FileNumber)

                ' Same fixed-column split as the count pass, into a separate set of buffers.
                WordArrayU(6) = Mid(WordArrayH(i), 16, 2)
                WordArrayT(5) = Mid(WordArrayH(i), 13, 2)
                WordArrayS(4) = Mid(WordArrayH(i), 10, 2)
                WordArrayR(3) = Mid(WordArrayH(i), 7, 2)
                WordArrayQ(2) = Mid(WordArrayH(i), 4, 2)
                WordArrayP(1) = Mid(WordArrayH(i), 1, 2)

                x = 1
                Do Until x > 70

                    HCNAddT1(x) = Math.Abs(Val(FirstNumberTotal(x))) + Math.Abs(Val(NumCountWordG(x)))
                    HCNAddA1(x) = Math.Abs(Val(FirstNumberTotal(x))) + Math.Abs(Val(NumberPrec1(x)))
                    HCNAddT2(x) = Math.Abs(Val(SecondNumberTotal(x))) + Math.Abs(Val(NumCountWordH(x)))
                    ' The A-side sums use the average gap, and the T-side sums use the first-line
                    ' index from the earlier scans.
                    HCNAddA2(x) = Math.Abs(Val(SecondNumberTotal(x))) + Math.Abs(Val(NumberPrec2(x)))
                    HCNAddT3(x) = Math.Abs(Val(ThirdNumberTotal(x))) + Math.Abs(Val(NumCountWordI(x)))
                    HCNAddA3(x) = Math.Abs(Val(ThirdNumberTotal(x))) + Math.Abs(Val(NumberPrec3(x)))
                    HCNAddT4(x) = Math.Abs(Val(ForthNumberTotal(x))) + Math.Abs(Val(NumCountWordJ(x)))
                    HCNAddA4(x) = Math.Abs(Val(ForthNumberTotal(x))) + Math.Abs(Val(NumberPrec4(x)))
                    HCNAddT5(x) = Math.Abs(Val(FifthNumberTotal(x))) + Math.Abs(Val(NumCountWordK(x)))
                    HCNAddA5(x) = Math.Abs(Val(FifthNumberTotal(x))) + Math.Abs(Val(NumberPrec5(x)))

                    ' Only numbers actually drawn in this position get a value. A number never
                    ' drawn there keeps 0 in its Actual, Expected, Hot, Cold and Neutral columns.
                    If x = Val(WordArrayP(1)) Then
                        ' This line is reached only for a number drawn in this position, so its
                        ' count is at least 1 and neither divisor can be zero.
                        HotColdNumT1(x) = Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(HCNAddT1(x)))
                        ' Continuing the example with 500 draws: 500 / 37 is about 13.51 and is
                        ' stored as 14, and 500 / 45 is about 11.11 and is stored as 11.
                        HotColdNumA1(x) = Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(HCNAddA1(x)))
                    End If

                    If x = Val(WordArrayQ(2)) Then
                        HotColdNumT2(x) = Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(HCNAddT2(x)))
                        HotColdNumA2(x) = Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(HCNAddA2(x)))
                    End If

                    If x = Val(WordArrayR(3)) Then
                        HotColdNumT3(x) = Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(HCNAddT3(x)))
                        HotColdNumA3(x) = Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(HCNAddA3(x)))
                    End If

                    If x = Val(WordArrayS(4)) Then
                        HotColdNumT4(x) = Math.Abs(FileLengthStats) / Math.Abs(Val(HCNAddT4(x)))
                        HotColdNumA4(x) = Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(HCNAddA4(x)))
                    End If

                    If x = Val(WordArrayT(5)) Then
                        HotColdNumT5(x) = Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(HCNAddT5(x)))
                        HotColdNumA5(x) = Math.Abs(Val(FileLengthStats)) / Math.Abs(Val(HCNAddA5(x)))
                    End If

                    If x = Val(WordArrayP(1)) Then
                        ' HotColdNum arrays are Integer, so each quotient is already stored as a
                        ' whole number, and SubPrec below is a whole-number difference.
                        HotColdNumT1(x) = Math.Round(Val(HotColdNumT1(x)), 1)
                        HotColdNumA1(x) = Math.Round(Val(HotColdNumA1(x)), 1)
                    End If
                    If x = Val(WordArrayQ(2)) Then
                        HotColdNumT2(x) = Math.Round(Val(HotColdNumT2(x)), 1)
                        HotColdNumA2(x) = Math.Round(Val(HotColdNumA2(x)), 1)
                    End If
                    If x = Val(WordArrayR(3)) Then
                        HotColdNumT3(x) = Math.Round(Val(HotColdNumT3(x)), 1)
                        HotColdNumA3(x) = Math.Round(Val(HotColdNumA3(x)), 1)
                    End If
                    If x = Val(WordArrayS(4)) Then
                        HotColdNumT4(x) = Math.Round(Val(HotColdNumT4(x)), 1)
                        HotColdNumA4(x) = Math.Round(Val(HotColdNumA4(x)), 1)
                    End If
                    If x = Val(WordArrayT(5)) Then
                        HotColdNumT5(x) = Math.Round(Val(HotColdNumT5(x)), 1)
                        HotColdNumA5(x) = Math.Round(Val(HotColdNumA5(x)), 1)
                    End If

                    If x = Val(WordArrayP(1)) Then
                        ' Continuing the example, 14 minus 11 gives a difference of 3.
                        SubPrec1(x) = Math.Abs(Val(HotColdNumT1(x))) - Math.Abs(Val(HotColdNumA1(x)))
                    End If
                    If x = Val(WordArrayQ(2)) Then
                        SubPrec2(x) = Math.Abs(Val(HotColdNumT2(x))) - Math.Abs(Val(HotColdNumA2(x)))
                    End If
                    If x = Val(WordArrayR(3)) Then
                        SubPrec3(x) = Math.Abs(Val(HotColdNumT3(x))) - Math.Abs(Val(HotColdNumA3(x)))
                    End If
                    If x = Val(WordArrayS(4)) Then
                        SubPrec4(x) = Math.Abs(Val(HotColdNumT4(x))) - Math.Abs(Val(HotColdNumA4(x)))
                    End If
                    If x = Val(WordArrayT(5)) Then
                        SubPrec5(x) = Math.Abs(Val(HotColdNumT5(x))) - Math.Abs(Val(HotColdNumA5(x)))
                    End If

                    If x = Val(WordArrayP(1)) Then
                        ' The differences are whole numbers. A difference of 5 or more means Cold,
                        ' 2 or less (negatives included) means Hot, and only 3 or 4 means Neutral,
                        ' so the example's 3 is Neutral. For a given value the difference is the
                        ' same on every line it appears on, so repeated lines write the same array
                        ' each time.
                        If SubPrec1(x) > 4 Then
                            Cold_Numbers1(x) = x
                        ElseIf SubPrec1(x) <= 2 Then
                            Hot_Numbers1(x) = x
                        Else
                            Hot_Cold_Neutral1(x) = x
                        End If
                    End If
                    If x = Val(WordArrayQ(2)) Then
                        If SubPrec2(x) > 4 Then
                            Cold_Numbers2(x) = x
                        ElseIf SubPrec2(x) <= 2 Then
                            Hot_Numbers2(x) = x
                        Else
                            Hot_Cold_Neutral2(x) = x
                        End If
                    End If

                    If x = Val(WordArrayR(3)) Then
                        If SubPrec3(x) > 4 Then
                            Cold_Numbers3(x) = x
                        ElseIf SubPrec3(x) <= 2 Then
                            Hot_Numbers3(x) = x
                        Else
                            Hot_Cold_Neutral3(x) = x
                        End If
                    End If

                    If x = Val(WordArrayS(4)) Then
                        If SubPrec4(x) > 4 Then
                            Cold_Numbers4(x) = x
                        ElseIf SubPrec4(x) <= 2 Then
                            Hot_Numbers4(x) = x
                        Else
                            Hot_Cold_Neutral4(x) = x
                        End If
                    End If

                    If x = Val(WordArrayT(5)) Then
                        If SubPrec5(x) > 4 Then
                            Cold_Numbers5(x) = x
                        ElseIf SubPrec5(x) <= 2 Then
                            Hot_Numbers5(x) = x
                        Else
                            Hot_Cold_Neutral5(x) = x
                        End If
                    End If

                    x = x + 1
                Loop
                ' One message pump per draw line, after all 70 values have been processed.
                Application.DoEvents()
            Next i

            FileClose(FileNumber)
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (11 of 14)"
            Application.DoEvents()

            ' Taken after the hot/cold file is closed, so the number is free for the pair passes.
            FileNumber = FreeFile()

            ' Pair search. For every NumOne and NumTwo, the whole file is read again, looking for
            ' NumOne immediately followed by NumTwo in positions 1-2, 2-3, 3-4 and 4-5. That is
            ' one full file read per pair tested.
            Dim NumOne As Integer = 1
            Dim NumTwo As Integer = 2
            ' Each counter is the number of text entries stored so far in its position's list, and
            ' so also the last index written.
            Dim PairFirstTwoCounter As Integer = 0
            Dim PairSecondTwoCounter As Integer = 0
            Dim PairThirdTwoCounter As Integer = 0
            Dim PairForthTwoCounter As Integer = 0

1000:       FileOpen(FileNumber, String.Format("{0}/Database/{1}", My.Application.Info.DirectoryPath, PBCompareFile), OpenMode.Input)
            ' The label just above this loop reopens the file for each (NumOne, NumTwo)
            ' combination. Going from NumOne 1 with NumTwo 2 up to NumOne 70 with NumTwo 70 gives
            ' 69 + 69 × 70 = 4,899 full reads, including combinations where both numbers are
            ' equal.
            For i = 1 To FileLengthStats
                WordArrayI(i) = LineInput(FileNumber)

                ' Only the five white-ball fields are cut here. The sixth field is never part of a
                ' pair.
                WordArrayJ(5) = Mid(WordArrayI(i), 13, 2)
                WordArrayJ(4) = Mid(WordArrayI(i), 10, 2)
                WordArrayJ(3) = Mid(WordArrayI(i), 7, 2)
                WordArrayJ(2) = Mid(WordArrayI(i), 4, 2)
                WordArrayJ(1) = Mid(WordArrayI(i), 1, 2)

                ' Two numbers count as a pair only when they sit side by side in this order. The
                ' same two numbers in other positions are counted under their own position.
                If Val(WordArrayJ(1)) = NumOne Then
                    If Val(WordArrayJ(2)) = NumTwo Then
                        PairFirstTwoCount(NumOne) += 1
                        ' The count is keyed by NumOne alone, and the text is stored only when
                        ' that count first reaches 1. So each first number adds at most one entry
                        ' per position: the first NumTwo found for it in this search order.
                        If PairFirstTwoCount(NumOne) = 1 Then
                            ' Because entries are keyed by NumOne, each list holds at most 70
                            ' entries, one per first number, in increasing NumOne order. Example:
                            ' if 3 followed by 9 is found first with 3 in WB1, the list gets "3
                            ' 9", and a later 3 followed by 15 only raises the count.
                            PairFirstTwoCounter = PairFirstTwoCounter + 1
                            PairFirstTwo(PairFirstTwoCounter) = NumOne & " " & NumTwo
                        End If
                    End If
                End If
                If Val(WordArrayJ(2)) = NumOne Then
                    If Val(WordArrayJ(3)) = NumTwo Then
                        PairSecondTwoCount(NumOne) += 1
                        If PairSecondTwoCount(NumOne) = 1 Then
                            PairSecondTwoCounter = PairSecondTwoCounter + 1
                            PairSecondTwo(PairSecondTwoCounter) = NumOne & " " & NumTwo
                        End If
                    End If
                End If
                If Val(WordArrayJ(3)) = NumOne Then
                    If Val(WordArrayJ(4)) = NumTwo Then
                        PairThirdTwoCount(NumOne) += 1
                        If PairThirdTwoCount(NumOne) = 1 Then
                            PairThirdTwoCounter = PairThirdTwoCounter + 1
                            PairThirdTwo(PairThirdTwoCounter) = NumOne & " " & NumTwo
                        End If
                    End If
                End If
                If Val(WordArrayJ(4)) = NumOne Then
                    If Val(WordArrayJ(5)) = NumTwo Then
                        PairForthTwoCount(NumOne) += 1
                        If PairForthTwoCount(NumOne) = 1 Then
                            PairForthTwoCounter = PairForthTwoCounter + 1
                            PairForthTwo(PairForthTwoCounter) = NumOne & " " & NumTwo
                        End If
                    End If
                End If

                Application.DoEvents()
            Next i
            ' Closed before the next jump back, because the label reopens the same file number.
            FileClose(FileNumber)

            ' NumTwo starts at 2 on the first pass. After that it runs from 1 up to 70, then
            ' resets to 1 and NumOne advances. The search ends once NumOne passes 70.
            NumTwo = NumTwo + 1
            If NumTwo = 71 Then
                NumTwo = 1
                NumOne = NumOne + 1
            End If
            If NumOne > 70 Then
                ' This is the only exit from the pair search.
                GoTo 1001
            End If

            Application.DoEvents()
            ' Pumps messages once per pair before the next full read begins.
            GoTo 1000

            'Lets Populate the Grid---------------------------------------------------------------------------------------
1001:       frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (12 of 14)"
            ' i is reused here as the history line counter.
            i = 0

            ' Unlike the passes above, this read runs until the stream ends. Every line in the
            ' file becomes a history row, even if the line count used above differs.
            Using objReader As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/" & PBCompareFile)
                Do While objReader.Peek() >= 0
                    i += 1
                    WordArrayAD(i) = objReader.ReadLine()

                    ' The six two-digit fields, at the same columns as the count pass, become the
                    ' WB1 to WB5 and MB cells.
                    WordArrayAE(6) = Mid(WordArrayAD(i), 16, 2)
                    WordArrayAE(5) = Mid(WordArrayAD(i), 13, 2)
                    WordArrayAE(4) = Mid(WordArrayAD(i), 10, 2)
                    WordArrayAE(3) = Mid(WordArrayAD(i), 7, 2)
                    WordArrayAE(2) = Mid(WordArrayAD(i), 4, 2)
                    WordArrayAE(1) = Mid(WordArrayAD(i), 1, 2)
                    ' The draw date is read from column 19, 10 characters long.
                    PairHold(7) = Mid(WordArrayAD(i), 19, 10)
                    ' Cells are listed in the order of the DgvHistory columns set earlier: date
                    ' first, then the six fields.
                    Dim arrme As String() = New String() {PairHold(7), WordArrayAE(1), WordArrayAE(2), WordArrayAE(3), WordArrayAE(4), WordArrayAE(5), WordArrayAE(6)}
                    ' A String array is passed as the ParamArray of cell values, so each element
                    ' fills the next column.
                    frmSYDEDEX.DgvHistory.Rows.Add(arrme)
                    Application.DoEvents()
                Loop
            End Using
            Application.DoEvents()

            x = 1
            Dim NumSum As Integer
            ' One row per value from 1 to 70 goes into each of seven grids in the same pass, so
            ' row n in every grid describes the same value.
            Do Until x > 70
                ' This is the total number of appearances of x across the five white-ball
                ' positions, as shown in the Total column of DgvCounts.
                NumSum = Math.Abs(Val(FirstNumberTotal(x)) + Val(SecondNumberTotal(x)) + Val(ThirdNumberTotal(x)) + Val(ForthNumberTotal(x)) + Val(FifthNumberTotal(x)))

                ' The Integer value and the counts are converted to text implicitly as they go
                ' into the String array.
                Dim arr As String() = New String() {x, FirstNumberTotal(x), SecondNumberTotal(x), ThirdNumberTotal(x), ForthNumberTotal(x), FifthNumberTotal(x), NumSum}
                frmSYDEDEX.DgvCounts.Rows.Add(arr)

                ' Columns follow the filter counts for WB1 to WB5 and then the sixth field.
                Dim arrb As String() = New String() {x, HCNAdd1(x), HCNAdd2(x), HCNAdd3(x), HCNAdd4(x), HCNAdd5(x), HCNAdd6(x)}
                frmSYDEDEX.DgvSCount.Rows.Add(arrb)

                ' NumCountWord slots that were never set, either because the value was never found
                ' or because it lies below a scan's starting value, give empty cells.
                Dim arrc As String() = New String() {x, NumCountWordG(x), NumCountWordH(x), NumCountWordI(x), NumCountWordJ(x), NumCountWordK(x)}
                frmSYDEDEX.DgvAverages.Rows.Add(arrc)

                ' This is the sum of the five average gaps for x. It is stored as an Integer, so
                ' the Total column shows it rounded to a whole number.
                Dim NumSumb As Integer = Val(NumberPrec1(x)) + Val(NumberPrec2(x)) + Val(NumberPrec3(x)) + Val(NumberPrec4(x)) + Val(NumberPrec5(x))

                Dim arrd As String() = New String() {x, NumberPrec1(x), NumberPrec2(x), NumberPrec3(x), NumberPrec4(x), NumberPrec5(x), NumSumb}
                frmSYDEDEX.DgvValue.Rows.Add(arrd)
                'Probability Table

                Dim arrh As String() = New String() {x, RoundUp(Val(ProbAverage1X(x)), 0), RoundUp(Val(ProbAverage2X(x)), 0), RoundUp(Val(ProbAverage3X(x)), 0), RoundUp(Val(ProbAverage4X(x)), 0), RoundUp(Val(ProbAverage5X(x)), 0)}
                frmSYDEDEX.DgbProbability.Rows.Add(arrh)

                ' For a value drawn in WB1, one of the last three cells holds the value itself,
                ' which marks its label. The other two come from arrays this method writes only at
                ' that value's index for the label it received.
                Dim arrme1 As String() = New String() {x, HotColdNumT1(x), HotColdNumA1(x), Hot_Numbers1(x), Cold_Numbers1(x), Hot_Cold_Neutral1(x)}
                frmSYDEDEX.DgvHotColdWB1.Rows.Add(arrme1)

                Dim arrme2 As String() = New String() {x, HotColdNumT2(x), HotColdNumA2(x), Hot_Numbers2(x), Cold_Numbers2(x), Hot_Cold_Neutral2(x)}
                frmSYDEDEX.DgvHotColdWB2.Rows.Add(arrme2)

                Dim arrme3 As String() = New String() {x, HotColdNumT3(x), HotColdNumA3(x), Hot_Numbers3(x), Cold_Numbers3(x), Hot_Cold_Neutral3(x)}
                frmSYDEDEX.DgvHotColdWB3.Rows.Add(arrme3)

                Dim arrme4 As String() = New String() {x, HotColdNumT4(x), HotColdNumA4(x), Hot_Numbers4(x), Cold_Numbers4(x), Hot_Cold_Neutral4(x)}
                frmSYDEDEX.DgvHotColdWB4.Rows.Add(arrme4)

                Dim arrme5 As String() = New String() {x, HotColdNumT5(x), HotColdNumA5(x), Hot_Numbers5(x), Cold_Numbers5(x), Hot_Cold_Neutral5(x)}
                frmSYDEDEX.DgvHotColdWB5.Rows.Add(arrme5)

                Application.DoEvents()
                x = x + 1
            Loop
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (13 of 14)"
            Application.DoEvents()

            ' DgvPairs gets as many rows as the longest of the four pair lists, so the shorter
            ' columns run out before the last row.
            If PairFirstTwoCounter > Count1 Then
                Count1 = PairFirstTwoCounter
            End If

            If PairSecondTwoCounter > Count1 Then
                Count1 = PairSecondTwoCounter
            End If

            If PairThirdTwoCounter > Count1 Then
                Count1 = PairThirdTwoCounter
            End If

            If PairForthTwoCounter > Count1 Then
                Count1 = PairForthTwoCounter
            End If

            x = 1
            ' Row n takes entry n from all four lists, so each row combines pairs from the four
            ' positions rather than describing one pair.
            Do Until x > Count1
                Dim arrPairs As String() = New String() {PairFirstTwo(x), PairSecondTwo(x), PairThirdTwo(x), PairForthTwo(x)}
                frmSYDEDEX.DgvPairs.Rows.Add(arrPairs)
                x = x + 1
            Loop

            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Stats (14 of 14)"
            Application.DoEvents()

            ' Styling is applied after all rows are added. It changes only appearance, not the
            ' data in the cells.
            With frmSYDEDEX.DgvCounts
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
            With frmSYDEDEX.DgvAverages
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
            With frmSYDEDEX.DgvValue
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
            With frmSYDEDEX.DgbProbability
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
            ' Styled like the other grids, although this method adds no rows to it.
            With frmSYDEDEX.DgvHotCold
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
            With frmSYDEDEX.DgvHistory
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
            With frmSYDEDEX.DgvHotColdWB1
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
            With frmSYDEDEX.DgvHotColdWB2
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
            With frmSYDEDEX.DgvHotColdWB3
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
            With frmSYDEDEX.DgvHotColdWB4
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
            With frmSYDEDEX.DgvHotColdWB5
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With

            With frmSYDEDEX.DgvPairs
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
            With frmSYDEDEX.DgvSCount
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With

            ' Later calls do nothing while this flag stays True, so rows are not added to the
            ' grids a second time.
            TabStats_Updated = True
            ' The wait picture is hidden only when the work completes normally, right after the
            ' flag is set.
            frmSYDEDEX.picWait.Visible = False
            ' Lets the final picture change paint before the method returns to its caller.
            Application.DoEvents()

        End If
    End Sub
End Class
