''' <summary>
''' Filters 1 to 8 scored by Check Answers against the shipped history, whose latest draw is
''' 07 10 20 42 51 / 18.
''' </summary>
Public Class Filters01To08Tests

    ''' <summary>
    ''' Filter02 rule 17 joins the fourth number's units digit with that of the latest draw's fourth
    ''' (42): for 30 that is 0 and 2, the number 2, which the second number 02 holds. A blank line,
    ''' as a list's trailing one, is scored as zeros.
    ''' </summary>
    <Fact>
    Public Sub Filter02ScoresUnitsDigitZeroAndBlankLine()
        Ui.Run(Sub() Assert.Equal({29, 23}, Stages.Scores(2, "01 02 20 30 40 05", "")))
    End Sub

End Class
