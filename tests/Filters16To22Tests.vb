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

End Class
