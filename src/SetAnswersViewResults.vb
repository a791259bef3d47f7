''' <summary>
''' Its close button only hides the form, so the instance stays open for reuse.
''' </summary>
Public Class SetAnswersViewResults

    Private Sub btnSAVRClose_Click(sender As Object, e As EventArgs) Handles btnSAVRClose.Click
        Me.Visible = False
    End Sub
End Class
