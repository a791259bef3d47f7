Imports System.Reflection

''' <summary>
''' Check Results (entering the page, then Start), View Results after it, and viewing a saved
''' filter output, through the main window's own handlers.
''' </summary>
Public Class ResultsTests

    ''' <summary>Shows a draw as Update PB Numbers leaves it, enters the page, picks the list and starts.</summary>
    Private Shared Sub CheckList(draw As String(), list As String)
        Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
        f.lblWb1.Text = draw(0) : f.lblWb2.Text = draw(1) : f.lblWb3.Text = draw(2)
        f.lblWb4.Text = draw(3) : f.lblWb5.Text = draw(4) : f.lblPb.Text = draw(5) : f.lblPp.Text = draw(6)
        CallHandler(f, "TabCheck_Results_Enter", f.tabCheck_Results)
        Assert.Contains(list, f.cmbFilter.Items.Cast(Of Object)().Select(Function(o) o.ToString()))
        f.cmbFilter.SelectedItem = list
        CallHandler(f, "BtnCheck_Results_Start_Click", f.btnCheck_Results_Start)
    End Sub

    Private Shared ReadOnly Draw As String() = {"7", "10", "20", "42", "51", "18", "3"}

    ''' <summary>
    ''' Against 07 10 20 42 51 / 18 with Megaplier 3, the tiers in label order get 1 to 8 lines
    ''' (whites in any order), then a two-number line and one with no hit, which pay nothing: 38 lines.
    ''' Without the Megaball: 3 numbers 1 x $7, 4 numbers 2 x $100, 5 numbers 3 x $1,000,000.
    ''' With it: none 4 x $4, one 5 x $4, two 6 x $4, three 7 x $7, four 8 x $50,000, so 400,109.
    ''' Winnings 207 + 400,109 + 3,000,000 = 3,400,316. With Megaplier the Megaball and 3/4-number
    ''' prizes are tripled and a 5-number prize is 2,000,000: 1,200,327 + 621 + 6,000,000 = 7,200,948.
    ''' </summary>
    <Fact>
    Public Sub CheckResultsCountsEachTierWinningsAndCost()
        Dim tiers = {"20 07 10 01 02 05", "42 07 10 20 03 05", "07 10 20 42 51 05", "01 02 03 04 05 18",
                     "51 02 03 04 05 18", "07 42 03 04 05 18", "07 10 20 04 05 18", "07 10 20 42 05 18"}
        Dim lines = tiers.SelectMany(Function(t, n) Enumerable.Repeat(t, n + 1)).Concat({"07 10 01 02 03 04", "01 02 03 04 05 06"})
        File.WriteAllLines(Ui.Db("Filters/lotto_filter97.txt"), lines)
        Try
            Ui.Run(Sub()
                       Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                       CheckList(Draw, "lotto_filter97")
                       Assert.Equal({"07", "10", "20", "42", "51", "18", "3"}, {f.WB1.Text, f.WB2.Text, f.WB3.Text, f.WB4.Text, f.WB5.Text, f.PBR.Text, f.CmbPP.Text})
                       Assert.Equal("7", WODraw1)
                       Assert.Equal({"1", "2", "3", "4", "5", "6", "7", "8", "0"},
                                    {f._lblNumbers_0.Text, f._lblNumbers_1.Text, f._lblNumbers_2.Text, f._lblNumbers_3.Text, f._lblNumbers_4.Text,
                                     f._lblNumbers_5.Text, f._lblNumbers_6.Text, f._lblNumbers_7.Text, f._lblNumbers_8.Text})
                       Assert.Equal("36", f.RsTotal.Text)
                       Assert.Equal("38", f.lblTotalF.Text)
                       Assert.Equal(String.Format("{0:C}", 76), f.lblCost.Text)
                       Assert.Equal(String.Format("{0:C}", 114), f.lblCostPP.Text)
                       Assert.Equal(String.Format("{0:C}", 3400316), f.lblw.Text)
                       Assert.Equal(String.Format("{0:C}", 7200948), f.lblwpp.Text)
                       Assert.Equal("Match! (PB 4)", f.lblMatchR.Text)
                       Assert.Equal("Finished...", f.lblInformation.Text)
                   End Sub)
        Finally
            File.Delete(Ui.Db("Filters/lotto_filter97.txt"))
        End Try
    End Sub

    ''' <summary>
    ''' A list is checked, then another in its place against a draw with 69 and 70; View Results
    ''' shows the second run's lines that hit a white ball, 69 and 70 too, each with the numbers
    ''' hit, the Megaball hit and the running total of all winnings, as the Winnings label sums them
    ''' (Megaball only $4, four numbers $100, two and the Megaball $4), and none of the first run's.
    ''' </summary>
    <Fact>
    Public Sub ViewResultsShowsTheLastCheckedLines()
        Dim path = Ui.Db("Filters/lotto_filter97.txt")
        Try
            Dim rows As String()() = Nothing
            Ui.Run(Sub()
                       File.WriteAllLines(path, {"07 10 20 42 03 18", "07 10 20 01 02 03", "01 02 03 04 05 06"})
                       CheckList(Draw, "lotto_filter97")
                       ' Megaball only (not shown: no white hit), two numbers, four numbers, 69 and 70 with the Megaball.
                       File.WriteAllLines(path, {"01 02 03 04 05 18", "10 20 01 02 03 04", "20 07 10 69 01 05", "01 02 03 69 70 18"})
                       CheckList({"7", "10", "20", "69", "70", "18", "3"}, "lotto_filter97")
                       Dim shown = Function() EvriDor.My.MyProject.Forms.ViewResults.DgvView_Results.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) If(c.Value, "").ToString()).ToArray()).ToArray()
                       CallHandler(EvriDor.My.MyProject.Forms.frmSYDEDEX, "BtnView_Results_Click")
                       rows = shown()
                       ' The first showing of the view shows the same as a later click.
                       CallHandler(EvriDor.My.MyProject.Forms.frmSYDEDEX, "BtnView_Results_Click")
                       Assert.Equal(shown(), rows)
                       EvriDor.My.MyProject.Forms.ViewResults.Close()
                   End Sub)
            Assert.Equal(3, rows.Length)
            Assert.All(rows, Sub(r) Assert.Equal(8, r.Length))
            Assert.Equal({"10", "20", "", "", "", "", String.Format("{0:C}", 4)}, rows(0).Take(7))
            Assert.Equal({"20", "07", "10", "69", "", "", String.Format("{0:C}", 104)}, rows(1).Take(7))
            Assert.Equal({"", "", "", "69", "70", "18", String.Format("{0:C}", 108)}, rows(2).Take(7))
        Finally
            File.Delete(path)
        End Try
    End Sub

    ''' <summary>A saved filter output listed in cmbViewResults fills the Filter Results grid, one row a line.</summary>
    <Fact>
    Public Sub ViewSavedFilterOutputShowsItsLines()
        Dim path = Ui.Db("Filters/lotto_filter96.txt")
        File.WriteAllLines(path, {"01 12 23 34 45 06", "02 13 24 35 46 07", "09 19 29 39 70 25"})
        Try
            Ui.Run(Sub()
                       Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                       f.Show()
                       f.tabPBFS.SelectedIndex = 0
                       GetType(frmSYDEDEX).GetMethod("Update_Check_numbers", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
                       f.cmbViewResults.SelectedItem = "lotto_filter96"
                       Assert.Equal("lotto_filter96", f.cmbViewResults.Text)
                       CallHandler(f, "BtnViewResults_Click", f.btnViewResults)
                       Assert.True(f.gViewResults.Visible)
                       Dim rows = f.dgvViewResults.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value))).ToArray()
                       Assert.Equal(File.ReadAllLines(path), rows)
                       f.gViewResults.Visible = False
                   End Sub)
        Finally
            File.Delete(path)
        End Try
    End Sub

    ''' <summary>
    ''' Rules of the check that the job's own test does not reach: "Master Database" reads
    ''' Smart_List.txt; a one-digit Megaball ("2") is padded so that a line's "02" hits it; a
    ''' Megaplier of 0 stays shown but doubles the winnings. 02 11 12 13 14 02 is one number and
    ''' the Megaball ($4), 01 02 03 11 12 15 three numbers ($7): winnings $11, with Megaplier $22.
    ''' </summary>
    <Fact>
    Public Sub CheckResultsMasterDatabaseOneDigitMegaballAndZeroMegaplier()
        Keeping({"Filters/Smart_List.txt"},
                Sub()
                    File.WriteAllLines(Ui.Db("Filters/Smart_List.txt"), {"02 11 12 13 14 02", "01 02 03 11 12 15"})
                    Ui.Run(Sub()
                               Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                               CheckList({"1", "2", "3", "4", "5", "2", "0"}, "Master Database")
                               Assert.Equal({"02", "0"}, {f.PBR.Text, f.CmbPP.Text})
                               Assert.Equal({"1", "1"}, {f._lblNumbers_0.Text, f._lblNumbers_4.Text})
                               Assert.Equal("2", f.lblTotalF.Text)
                               Assert.Equal(String.Format("{0:C}", 11), f.lblw.Text)
                               Assert.Equal(String.Format("{0:C}", 22), f.lblwpp.Text)
                           End Sub)
                End Sub)
    End Sub

End Class
