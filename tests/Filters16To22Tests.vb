''' <summary>
''' Filters 16 to 22 scored in Check Answers (Stages.Scores) over lines of the tests' own.
''' </summary>
Public Class Filters16To22Tests

    ''' <summary>
    ''' Filter17 (High Low): a band check fails when four or more of the five numbers lie in its
    ''' band (1-20, 21-40, 41-69); the spread and low/high checks pass on all four lines.
    ''' </summary>
    <Fact>
    Public Sub HighLowFailsFourNumbersInOneBand()
        Ui.Run(Sub()
                   Assert.Equal({4, 4, 4, 5},
                                Stages.Scores(17, "01 05 10 15 40 07", "21 25 30 35 50 07", "10 41 50 60 69 07", "01 05 10 30 50 07"))
               End Sub)
    End Sub

    ''' <summary>
    ''' Filter22 (Half or Double) counts a candidate's digit products and quotients by the same
    ''' tests as the history lines it is compared with. For 03 06 18 21 63 (tens digits 0 0 1 2 6,
    ''' units 3 6 8 1 3): the tens digits times the fifth units digit (3) give 3, 6 and 18, and the
    ''' units digits times the fifth tens digit (6) give 18, 6 and 18, all numbers of the line, so
    ''' RmdPwr is 6, above its limit of 5; the tens digits divided by the fourth units digit (1)
    ''' match 7 tens digits and 6 / 2 matches two units digits, so DivsCmbn is 9, above 6. Both
    ''' checks passed (40) when each count was tested against its own number only.
    ''' </summary>
    <Fact>
    Public Sub HalfOrDoubleCountsTheCandidateAsTheHistory()
        Ui.Run(Sub()
                   Assert.Equal({38}, Stages.Scores(22, "03 06 18 21 63 01"))
               End Sub)
    End Sub

End Class
