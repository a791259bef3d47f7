''' <summary>
''' Filters 9 to 15 run as the window runs them, one stage over lines of the tests' own (see
''' Stages), against the latest draws of the shipped history.
''' </summary>
Public Class Filters09To15Tests

    ''' <summary>
    ''' Filter14 counts the primes of all six numbers and keeps a line with three at most: 02 03 05
    ''' and a sixth number of 07 make four, so that line scores 0 and drops out of the range 1 to 1.
    ''' </summary>
    <Fact>
    Public Sub Filter14CountsAPrimeSixthNumber()
        Ui.Run(Sub() Assert.Equal({"04 06 08 10 12 07"}, Stages.Kept(14, 1, 1, "02 03 05 08 10 07", "04 06 08 10 12 07")))
    End Sub

    ''' <summary>
    ''' Check Answers with Filter10 over a list holding a blank line scores every line, the blank
    ''' one too, and the line after it as on its own (32).
    ''' </summary>
    <Fact>
    Public Sub Filter10ScoresEveryLinePastABlankOne()
        Ui.Run(Sub()
                   Dim scores = Stages.Scores(10, "07 10 20 42 51 18", "", "05 08 28 47 65 03")
                   Assert.Equal(3, scores.Length)
                   Assert.Equal(32, scores(2))
               End Sub)
    End Sub

    ''' <summary>
    ''' A small-list run of Filter10 whose upper range box is empty stops with the conversion error,
    ''' as every other filter does, instead of finishing with an empty stage.
    ''' </summary>
    <Fact>
    Public Sub Filter10StopsOnAnEmptyRangeBox()
        Ui.Run(Sub()
                   Try
                       Assert.Throws(Of InvalidCastException)(Sub() Stages.Kept(10, "0", "", "07 10 20 42 51 18"))
                   Finally
                       EvriDor.My.MyProject.Forms.SetAnswers.sAF10b.Text = "32"
                       ' The stopped run leaves its last score, which the next filter would add to.
                       Skip_Total = 0
                   End Try
               End Sub)
    End Sub

End Class
