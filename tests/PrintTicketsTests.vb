Imports System.Drawing.Printing
Imports System.Reflection

Public Class PrintTicketsTests

    ''' <summary>
    ''' Prints the form's own document for a chosen list of 31 lines into a preview: six tickets of
    ''' five plays fill page 1 and line 31 goes on to page 2. A page bitmap is in hundredths of an
    ''' inch, the margin corner at (100, 100), PLAY A to E 124 apart. The list is the one chosen in
    ''' the window, whatever other jobs leave in the shared FilterFile and FileLength afterwards.
    ''' </summary>
    <Fact>
    Public Sub PrintPageMarksEachPlayAndGoesOnToMorePages()
        Ui.Run(Sub()
                   IO.File.WriteAllLines(Ui.Db("Filters/lotto_filter99.txt"), Enumerable.Range(1, 31).Select(Function(i) String.Format("{0:00} 41 52 63 70 25", i)))
                   Dim f = EvriDor.My.MyProject.Forms.PrintTickets
                   f.Show()
                   f.CmbSelectDatabase.SelectedItem = "lotto_filter99"
                   FilterFile = "lotto_filter30" : FileLength = 4
                   f.CkbQPPMNA.Checked = True
                   f.CkbMD4.Checked = True
                   Dim preview = Function()
                                     Dim doc = CType(GetType(EvriDor.PrintTickets).GetMethod("PreparePrintDocument", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing), PrintDocument)
                                     Dim controller As New PreviewPrintController()
                                     doc.PrintController = controller
                                     doc.Print()
                                     Return controller.GetPreviewPageInfo().Select(Function(p) CType(p.Image, Bitmap)).ToArray()
                                 End Function
                   Dim pages = preview()
                   Dim dark = Function(page As Integer, x As Integer, y As Integer) pages(page).GetPixel(x + 2, y + 2).GetBrightness() < 0.5
                   Assert.Equal(2, pages.Length)
                   For p = 0 To 4
                       ' Line p + 1 plays number p + 1 (row 1), 70 (row 7, column 10) and Megaball 25.
                       Assert.True(dark(0, 100 + p * 136, 110), "number of play " & p)
                       Assert.True(dark(0, 100 + p * 124 + 108, 170), "70 of play " & p)
                       Assert.True(dark(0, 100 + p * 124 + 48, 210), "Megaball of play " & p)
                   Next
                   Assert.False(dark(0, 112, 110))
                   Assert.True(dark(0, 100, 220))          ' quick pick main, PLAY A only
                   Assert.False(dark(0, 224, 220))
                   Assert.True(dark(0, 400, 230))          ' Megaplier
                   Assert.True(dark(0, 180, 230))          ' multidraw 4, the second slot
                   Assert.True(dark(1, 100, 140))          ' line 31 plays 31: row 4, column 1
                   Assert.Equal(2, preview().Length)
                   f.Close()
                   IO.File.Delete(Ui.Db("Filters/lotto_filter99.txt"))
               End Sub)
    End Sub

End Class
