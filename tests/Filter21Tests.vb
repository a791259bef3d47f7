''' <summary>
''' Filter 21 (Divide / Remainder) run as the window runs it: ChkFilter21 checked and the start
''' handler clicked, on the seed history, whose last three draws are 07 10 20 42 51 / 18,
''' 05 08 28 47 65 / 03 and 09 12 31 54 55 / 02.
''' </summary>
Public Class Filter21Tests

    ' No number below is less than 2, so a quotient is at most 70 \ 2 = 35, a remainder at most
    ' 34, and a result of 35 or more comes only from 69 or 70 with 2, 35 or 36. White balls of 36
    ' and up are never hit.
    ' 66 67 68 69 70 25: nothing can be hit, 324.
    ' 35 40 50 60 69 10: only 69 with the Megaball 02 hits 35 (69 \ 2 = 34, 69 Mod 2 = 1, sum 35),
    ' 323.
    ' 06 07 08 29 51 18: 278, below the range.
    ' 35 40 50 60 70 10 (worked by hand): 70 with the Megaball 02 gives quotient 35 (fails, 35
    ' is a white ball), remainder 0 (passes) and sum 35 + 0 = 35 (fails). Every other pair gives
    ' results below 35, none of which is a white ball, so 324 - 2 = 322.
    Private ReadOnly Lines As String() = {"66 67 68 69 70 25", "35 40 50 60 69 10", "06 07 08 29 51 18", "35 40 50 60 70 10"}

    ''' <summary>Writes the list, checks only ChkFilter21 and clicks start; returns the stage output.</summary>
    Private Function RunStage(low As Integer, high As Integer) As String()
        Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
        Dim kept As String() = Nothing
        Keeping({"Filters/Smart_List_Small.txt", "Filters/lotto_filter1.txt"},
                Sub()
                    File.WriteAllLines(Ui.Db("Filters/Smart_List_Small.txt"), Lines)
                    Try
                        f.chkBoxSD.Checked = True
                        FilterNumber = 1
                        Dim sa = EvriDor.My.MyProject.Forms.SetAnswers
                        sa.sAF21.Text = CStr(low) : sa.sAF21b.Text = CStr(high)
                        f.ChkFilter21.CheckState = CheckState.Checked
                        f.CmdStartm_Click_1(Nothing, EventArgs.Empty)
                        kept = File.ReadAllLines(Ui.Db("Filters/lotto_filter1.txt"))
                    Finally
                        f.chkBoxSD.Checked = False
                    End Try
                End Sub)
        Return kept
    End Function

    <Fact>
    Public Sub KeepsLinesWithinRange()
        Ui.Run(Sub()
                   Call New Last15().Last15WithSingles()
                   Dim kept = RunStage(322, 323)
                   Assert.Equal({Lines(1), Lines(3)}, kept)
                   Assert.Equal("322", SATM(21))
                   With EvriDor.My.MyProject.Forms.frmSYDEDEX
                       Assert.Equal("2", .lblDT.Text)
                       Assert.Equal("Finished...", .lblFilterName.Text)
                       Assert.Equal(CheckState.Unchecked, .ChkFilter21.CheckState)
                   End With
                   Assert.Equal(2, FilterNumber)
               End Sub)
    End Sub

    <Fact>
    Public Sub MissingHistoryPasses()
        Ui.Run(Sub()
                   ' As Last15 leaves the slots of a third draw that the history lacks.
                   Call New Last15().Last15WithSingles()
                   For j = 11 To 15
                       BothLastA(j) = Nothing
                   Next
                   BothLast_PBA(3) = Nothing
                   Try
                       Assert.Equal({Lines(0), Lines(1), Lines(3)}, RunStage(324, 324))
                   Finally
                       Call New Last15().Last15WithSingles()
                   End Try
               End Sub)
    End Sub

End Class
