Public Class SetAnswers

    Private Sub btnSAClose_Click(sender As Object, e As EventArgs) Handles btnSAClose.Click
        ' Hidden, not closed, so the ranges typed here stay for the filter run.
        Me.Visible = False
    End Sub
End Class
