''' <summary>
''' The statistics page, built by Stats.GetUpdateStats as the start runs it when online.
''' </summary>
Public Class StatsTests

    ''' <summary>
    ''' Builds the page afresh over the given history (newest draw first), as the start does once a
    ''' run: the module totals and pair counts that the statistics add to start empty, as do the grids.
    ''' </summary>
    Private Function Build(ParamArray draws As String()) As frmSYDEDEX
        File.WriteAllLines(Ui.Db("MM_Drawings_Compare.txt"), draws)
        For Each counts As Array In New Array() {FirstNumberTotal, SecondNumberTotal, ThirdNumberTotal, ForthNumberTotal, FifthNumberTotal, PairFirstTwoCount, PairSecondTwoCount, PairThirdTwoCount, PairForthTwoCount}
            Array.Clear(counts, 0, counts.Length)
        Next
        Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
        For Each grid In {f.DgvCounts, f.DgvSCount, f.DgvValue, f.DgvAverages, f.DgvHistory, f.DgvPairs}
            grid.Rows.Clear()
        Next
        TabStats_Updated = False
        Call New Stats().GetUpdateStats()
        Return f
    End Function

    ''' <summary>
    ''' Over a history of four draws, DgvCounts holds each number's count per white-ball position
    ''' and in all, and DgvValue the draws per appearance (4 draws / count, kept as a whole number)
    ''' per position and their sum; a number never drawn (2, 69) has 0 throughout. Worked by hand:
    ''' 5 is WB1 three times and WB2 once: counts 3 1 0 0 0, total 4; values 4/3 = 1 and 4/1 = 4,
    ''' total 5. 70 is WB5 once: value 4. The shipped history is put back afterwards.
    ''' </summary>
    <Fact>
    Public Sub UpdateStatsCountsDrawnNumbersAndGivesZeroToTheOthers()
        Ui.Run(Sub() Keeping({"MM_Drawings_Compare.txt"},
                   Sub()
                       Dim f = Build("05 10 20 42 51 18 2026-12-11 ", "05 08 28 47 65 03 2026-12-08 ", "05 10 31 54 55 02 2026-12-04 ", "01 05 20 47 70 11 2026-12-01 ")
                       Assert.Equal(70, f.DgvCounts.Rows.Count)
                       Assert.Equal({"5", "3", "1", "0", "0", "0", "4"}, Row(f.DgvCounts, 4))
                       Assert.Equal({"5", "1", "4", "0", "0", "0", "5"}, Row(f.DgvValue, 4))
                       Assert.Equal({"70", "0", "0", "0", "0", "1", "1"}, Row(f.DgvCounts, 69))
                       Assert.Equal({"70", "0", "0", "0", "0", "4", "4"}, Row(f.DgvValue, 69))
                       For Each never In {2, 69}
                           Assert.Equal({CStr(never), "0", "0", "0", "0", "0", "0"}, Row(f.DgvCounts, never - 1))
                           Assert.Equal({CStr(never), "0", "0", "0", "0", "0", "0"}, Row(f.DgvValue, never - 1))
                       Next
                       Assert.True(TabStats_Updated)
                   End Sub))
    End Sub

    ''' <summary>A history of more than 1000 draws is counted whole: 5 is WB1 in all 1001.</summary>
    <Fact>
    Public Sub UpdateStatsCountsAHistoryOfMoreThan1000Draws()
        Ui.Run(Sub() Keeping({"MM_Drawings_Compare.txt"},
                   Sub()
                       Dim f = Build(Enumerable.Repeat("05 10 20 42 51 18 2026-12-11 ", 1001).ToArray())
                       Assert.Equal({"5", "1001", "0", "0", "0", "0", "1001"}, Row(f.DgvCounts, 4))
                   End Sub))
    End Sub

    ''' <summary>
    ''' Over three draws: Since Last gives a number's first line per position (10 is WB2 in the
    ''' newest draw: 1, and nowhere else), History one row a draw, newest first, and Pairs each
    ''' first number's pair per position, up to 54 70 in WB4-WB5.
    ''' </summary>
    <Fact>
    Public Sub UpdateStatsShowsSinceLastHistoryAndPairsOfEachDraw()
        Ui.Run(Sub() Keeping({"MM_Drawings_Compare.txt"},
                   Sub()
                       Dim f = Build("03 10 20 42 51 18 2026-12-11 ", "05 08 28 47 65 03 2026-12-08 ", "09 11 31 54 70 02 2026-12-04 ")
                       Assert.Equal({"10", Nothing, "1", Nothing, Nothing, Nothing}, Row(f.DgvAverages, 9))
                       Assert.Equal(3, f.DgvHistory.Rows.Count)
                       Assert.Equal({"2026-12-11", "03", "10", "20", "42", "51", "18"}, Row(f.DgvHistory, 0))
                       Assert.Equal({"2026-12-04", "09", "11", "31", "54", "70", "02"}, Row(f.DgvHistory, 2))
                       Assert.Equal({"9 11", "11 31", "31 54", "54 70"}, Row(f.DgvPairs, 2))
                   End Sub))
    End Sub

    ''' <summary>
    ''' Filtered Count counts each number of Database/Filters/lotto_filter0.txt per field, the
    ''' Megaball in the MB column: 5 is WB1 twice, 18 the Megaball twice.
    ''' </summary>
    <Fact>
    Public Sub UpdateStatsCountsTheNumbersOfTheFilteredList()
        Ui.Run(Sub() Keeping({"MM_Drawings_Compare.txt", "Filters/lotto_filter0.txt"},
                   Sub()
                       File.WriteAllLines(Ui.Db("Filters/lotto_filter0.txt"), {"05 10 20 42 51 18", "05 11 20 43 52 18", "06 10 21 42 53 03"})
                       Dim f = Build("03 10 20 42 51 18 2026-12-11 ")
                       Assert.Equal({"5", "2", "0", "0", "0", "0", "0"}, Row(f.DgvSCount, 4))
                       Assert.Equal({"18", "0", "0", "0", "0", "0", "2"}, Row(f.DgvSCount, 17))
                   End Sub))
    End Sub

End Class
