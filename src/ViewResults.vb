' Sets up the results grid with seven named columns for the five white balls, the Powerball and
' the winnings, then adds four rows.
Option Strict On
Public Class ViewResults
    Private Sub ViewResults_Load(sender As Object, e As EventArgs) _
        Handles MyBase.Load
        DgvView_Results.ColumnCount = 7
        DgvView_Results.Columns(0).Name = "WB 1"
        DgvView_Results.Columns(1).Name = "WB 2"
        DgvView_Results.Columns(2).Name = "WB 3"
        DgvView_Results.Columns(3).Name = "WB 4"
        DgvView_Results.Columns(4).Name = "WB 5"
        DgvView_Results.Columns(5).Name = "PB"
        DgvView_Results.Columns(6).Name = "Winnings"

        ' Each row fills only the first three cells with empty strings; the other four cells start
        ' blank.
        Dim row() As String = {"", "", ""}
        DgvView_Results.Rows.Add(row)

        row = {"", "", ""}
        DgvView_Results.Rows.Add(row)

        row = {"", "", ""}
        DgvView_Results.Rows.Add(row)

        row = {"", "", ""}
        DgvView_Results.Rows.Add(row)

        Application.DoEvents()
    End Sub
End Class
