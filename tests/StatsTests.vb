''' <summary>
''' The statistics page, built by Stats.GetUpdateStats as the start runs it when online.
''' </summary>
Public Class StatsTests

    ''' <summary>
    ''' Over a history of four draws, DgvCounts holds each number's count per white-ball position
    ''' and in all, and DgvValue the draws per appearance (4 draws / count, kept as a whole number)
    ''' per position and their sum; a number never drawn (2, 69) has 0 throughout. Worked by hand:
    ''' 5 is WB1 three times and WB2 once: counts 3 1 0 0 0, total 4; values 4/3 = 1 and 4/1 = 4,
    ''' total 5. 70 is WB5 once: value 4. The shipped history is put back afterwards.
    ''' </summary>
    <Fact>
    Public Sub UpdateStatsCountsDrawnNumbersAndGivesZeroToTheOthers()
        Ui.Run(Sub()
                   Dim history = Ui.Db("MM_Drawings_Compare.txt")
                   Dim shipped = File.ReadAllBytes(history)
                   Try
                       File.WriteAllLines(history, {"05 10 20 42 51 18 2026-12-11 ", "05 08 28 47 65 03 2026-12-08 ", "05 10 31 54 55 02 2026-12-04 ", "01 05 20 47 70 11 2026-12-01 "})
                       Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                       ' The counts are module totals that the statistics add to, once a run.
                       For Each totals In {FirstNumberTotal, SecondNumberTotal, ThirdNumberTotal, ForthNumberTotal, FifthNumberTotal}
                           Array.Clear(totals, 0, totals.Length)
                       Next
                       f.DgvCounts.Rows.Clear()
                       f.DgvValue.Rows.Clear()
                       TabStats_Updated = False

                       Call New Stats().GetUpdateStats()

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
                   Finally
                       ' A failure part way leaves the history open through the program's FileOpen;
                       ' the program's line counter closes those files first.
                       DbCountStats(PBCompareFile)
                       File.WriteAllBytes(history, shipped)
                   End Try
               End Sub)
    End Sub

End Class
