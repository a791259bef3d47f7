' Stand-in for CodeVendor.Controls.Grouper, a third-party group panel that no registry serves: a
' UserControl that holds child controls and draws a titled border round them.
Namespace Global.CodeVendor.Controls

    Public Class Grouper
        Inherits System.Windows.Forms.UserControl

        Private _groupTitle As String = ""

        Public Property GroupTitle As String
            Get
                Return _groupTitle
            End Get
            Set(value As String)
                _groupTitle = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim top As Integer = Font.Height \ 2
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, top, Width - 1, Height - top - 1)
            If _groupTitle <> "" Then
                Dim size As SizeF = e.Graphics.MeasureString(_groupTitle, Font)
                e.Graphics.FillRectangle(New SolidBrush(BackColor), 8, 0, size.Width, size.Height)
                e.Graphics.DrawString(_groupTitle, Font, New SolidBrush(ForeColor), 8, 0)
            End If
        End Sub

    End Class

End Namespace
