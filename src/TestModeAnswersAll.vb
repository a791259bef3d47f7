''' <summary>
''' The close button hides the form instead of closing it, and loading the form runs no code.
''' </summary>
Public Class TestModeAnswersAll
    Private Sub TestModeAnswersAll_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnTMAAClose_Click(sender As Object, e As EventArgs) Handles btnTMAAClose.Click
        Me.Visible = False
    End Sub
End Class
