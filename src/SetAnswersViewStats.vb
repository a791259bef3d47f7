''' <summary>
''' Its close button only hides the form, so the instance stays open for reuse.
''' </summary>
Public Class SetAnswersViewStats

    Private Sub btnSASClose_Click(sender As Object, e As EventArgs) Handles btnSASClose.Click
        Me.Visible = False
    End Sub
End Class
