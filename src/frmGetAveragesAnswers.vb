' A form whose close button hides it instead of closing it.
Option Strict On
Option Explicit On

Public Class frmGetAveragesAnswers

    Private Sub btnGAAClose_Click(sender As Object, e As EventArgs) Handles btnGAAClose.Click
        ' Hiding rather than closing keeps this form instance available to show again.
        Me.Visible = False
    End Sub
End Class
