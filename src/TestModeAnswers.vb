''' <summary>
''' The close button hides the form instead of closing it, and loading the form runs no code.
''' </summary>
Public Class TestModeAnswers

    Private Sub TestModeAnswers_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnTMAClose_Click(sender As Object, e As EventArgs) Handles btnTMAClose.Click
        Me.Visible = False
    End Sub
End Class
