''' <summary>
''' Closing only hides the list window, so its form instance remains for reuse.
''' </summary>
Public Class SetAnswersList

    Private Sub btnSALClose_Click(sender As Object, e As EventArgs) Handles btnSALClose.Click
        Me.Visible = False
    End Sub
End Class
