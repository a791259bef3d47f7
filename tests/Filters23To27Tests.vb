''' <summary>
''' Filters 23 to 27 run as the window runs them, against the shipped history (120 draws).
''' </summary>
Public Class Filters23To27Tests

    ' Filter25 (Hot / Cold) scores 0 to 3, and its middle test passes when at most two of the
    ' first five numbers came three times or more at their own place in the history. There 12
    ' came first twice, 18 second twice, 24 third twice, 27 third four times, 35 fourth four times
    ' and 62 fifth eight times: the first line has two such numbers and scores 3, the second three
    ' and scores 2.
    <Fact>
    Public Sub HotColdCountsEachPlaceInTheHistory()
        Ui.Run(Sub() Assert.Equal({"12 18 24 35 62 05"}, Stages.Kept(25, 3, 3, "12 18 24 35 62 05", "12 18 27 35 62 05")))
    End Sub

End Class
