''' <summary>
''' Auto Set Answers and the Set Answer Options window, through the window's own handlers and the
''' shipped Database (120 past draws, test-mode answers for all filters but 18 and 25). Filter21's
''' test-mode answers open with 300 (twice in the file) and 295 (three times), Filter2's with 34
''' (44 times), and Filter1 scores 1 on every line.
''' </summary>
Public Class AnswersTests

    Private Shared Function Count(grid As DataGridView) As Integer
        Return grid.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow)
    End Function

    Private Shared Function SapFiles() As String()
        Return {"Answers/SAP.txt"}.Concat(Enumerable.Range(1, 9).Select(Function(n) "Answers/SAP" & n & ".txt")).ToArray()
    End Function

    ''' <summary>
    ''' Auto Set Answers writes the shown draw, padded to two digits, as the smart list and checks
    ''' every filter and the smart-list box; Start then runs all 29 filters over that one line and
    ''' appends one "score draw date jackpot" line per filter to SAP.txt and to the next free saved
    ''' list: SAP1.txt, then SAP2.txt. Filter 18 scores 1 for three odd and two even white balls.
    ''' </summary>
    <Fact>
    Public Sub AutoSetAnswersRunAppendsTheScoresOfAllFiltersToSAP()
        Ui.Run(Sub() Keeping(SapFiles().Concat({"Filters/Smart_List_Test.txt"}),
                             Sub()
                                 Dim sap = Ui.Db("Answers/SAP.txt")
                                 Dim before = If(File.Exists(sap), File.ReadAllLines(sap).Length, 0)
                                 For Each list As String In SapFiles().Skip(1)
                                     File.Delete(Ui.Db(list))
                                 Next
                                 Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                                 f.Show()
                                 f.lblWb1.Text = "3" : f.lblWb2.Text = "14" : f.lblWb3.Text = "22" : f.lblWb4.Text = "37" : f.lblWb5.Text = "41" : f.lblPb.Text = "9"
                                 f.lblDd.Text = "12/11/2026" : f.Label11.Text = "$123,000,000"
                                 Try
                                     For run As Integer = 1 To 2
                                         FilterNumber = 1
                                         f.chkAll.Checked = False
                                         For n As Integer = 1 To 29
                                             f.Controls.Find("ChkFilter" & n, True)(0).Enabled = True
                                         Next
                                         CallHandler(f, "btnAutoSA_Click")
                                         Assert.Equal("03 14 22 37 41 09", File.ReadAllText(Ui.Db("Filters/Smart_List_Test.txt")))
                                         Assert.True(f.ChkFilter1.Checked AndAlso f.ChkFilter29.Checked AndAlso f.chkBoxSL.Checked)
                                         f.CmdStartm_Click_1(f.cmdStartm, EventArgs.Empty)
                                         Assert.Equal("Finished...", f.lblFilterName.Text)
                                     Next
                                 Finally
                                     AutoSetA = False
                                     f.chkBoxSL.Checked = False
                                 End Try
                                 Dim added = File.ReadAllLines(sap).Skip(before).ToArray()
                                 Assert.Equal(58, added.Length)
                                 Assert.All(added, Sub(l) Assert.Matches("^\d{3} 03 14 22 37 41 09 12/11/2026 \$123,000,000$", l))
                                 Assert.StartsWith("001 ", added(17))
                                 ' With no saved list yet, each run's lines also make the next one.
                                 Assert.Equal(added.Take(29), File.ReadAllLines(Ui.Db("Answers/SAP1.txt")))
                                 Assert.Equal(added.Skip(29), File.ReadAllLines(Ui.Db("Answers/SAP2.txt")))
                             End Sub))
    End Sub

    ''' <summary>
    ''' Choosing a filter in the test-mode answers list shows its file a row a line, in place of the
    ''' filter chosen before: the score and the five white balls.
    ''' </summary>
    <Fact>
    Public Sub TestModeAnswersViewShowsScoreAndNumbersOfEachLine()
        Ui.Run(Sub()
                   Dim keep = FilterFile
                   Dim grid = EvriDor.My.MyProject.Forms.TestModeAnswers.dgvTMA
                   Try
                       Dim o = OpenOptions()
                       o.cmbTMA.SelectedItem = "Filter6"
                       o.cmbTMA.SelectedItem = "Filter21"
                       Assert.True(EvriDor.My.MyProject.Forms.TestModeAnswers.Visible)
                       Assert.Equal(120, Count(grid))
                       Assert.Equal({"300", "07", "10", "20", "42", "51"}, Row(grid, 0))
                       Assert.Equal({"295", "05", "08", "28", "47", "65"}, Row(grid, 1))
                   Finally
                       FilterFile = keep
                       EvriDor.My.MyProject.Forms.TestModeAnswers.Visible = False
                       EvriDor.My.MyProject.Forms.SetAnswersOptions.Visible = False
                   End Try
               End Sub)
    End Sub

    ''' <summary>Opens Set Answer Options afresh, as it lists the saved files when it is made.</summary>
    Private Shared Function OpenOptions() As EvriDor.SetAnswersOptions
        EvriDor.My.MyProject.Forms.SetAnswersOptions = Nothing
        CallHandler(EvriDor.My.MyProject.Forms.frmSYDEDEX, "btnSAO_Click")
        Return EvriDor.My.MyProject.Forms.SetAnswersOptions
    End Function

    ''' <summary>
    ''' A test-mode run of Filters 1, 2, 15 and 21 over the history's three newest draws writes
    ''' one line a draw with one-, two- and three-digit scores (1, 34, 2, 300); the start's reader
    ''' takes each score whole from the first three characters, as the set-answer statistics
    ''' convert it, and the test-mode answers view shows score and numbers. (Filter 15 ends its
    ''' line with the 4 that its count leaves in x.)
    ''' </summary>
    <Fact>
    Public Sub TestModeLinesOfEveryScoreWidthReadBackWhole()
        Dim written = {"Filter1", "Filter2", "Filter15", "Filter21"}
        Dim files = written.SelectMany(Function(n) {"Previous/TestMode/" & n & ".txt", "Previous/TestMode/Failed/" & n & ".txt"})
        Ui.Run(Sub() Keeping(files.Concat({"Filters/Smart_List--(Test).txt"}),
                             Sub()
                                 File.WriteAllLines(Ui.Db("Filters/Smart_List--(Test).txt"), {"07 10 20 42 51 18", "05 08 28 47 65 03", "09 12 31 54 55 02"})
                                 Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                                 f.Show()
                                 Dim keep = FilterFile
                                 Try
                                     For n As Integer = 1 To 29
                                         Dim box = CType(f.Controls.Find("ChkFilter" & n, True)(0), CheckBox)
                                         box.Enabled = True
                                         box.Checked = n = 1 OrElse n = 2 OrElse n = 15 OrElse n = 21
                                     Next
                                     f.chkBoxTM.Checked = True
                                     FilterNumber = 1
                                     f.CmdStartm_Click_1(f.cmdStartm, EventArgs.Empty)
                                     Assert.Equal("Finished...", f.lblFilterName.Text)
                                     Dim logs = written.Select(Function(n) File.ReadAllLines(Ui.Db("Previous/TestMode/" & n & ".txt"))).ToArray()
                                     Assert.Equal({"1   07 10 20 42 51", "34   07 10 20 42 51", "2   07 10 20 42 514", "300   07 10 20 42 51"}, logs.Select(Function(l) l(0)))
                                     Assert.All(logs, Sub(l) Assert.Equal(3, l.Length))

                                     Call New TestModeAnswersAllCode().LoadTestModeAnswersAll()
                                     Assert.Equal({1, 34, 2, 300}, {CInt(saTMAA1(1)), CInt(saTMAA2(1)), CInt(saTMAA15(1)), CInt(saTMAA21(1))})

                                     Dim grid = EvriDor.My.MyProject.Forms.TestModeAnswers.dgvTMA
                                     For Each n As String In written
                                         OpenOptions().cmbTMA.SelectedItem = n
                                         Assert.Equal(3, Count(grid))
                                         Assert.Equal({"07", "10", "20", "42", "51"}, Row(grid, 0).Skip(1))
                                     Next
                                 Finally
                                     FilterFile = keep
                                     f.chkBoxTM.Checked = False
                                     ' The run leaves test mode on and the history read from its last
                                     ' test draw; read it again as the start does.
                                     Test_Mode = False
                                     Call New Last15().Last15WithSingles()
                                     Call New Last15SecondPass().Last15WithSingles_Second_Pass()
                                     EvriDor.My.MyProject.Forms.TestModeAnswers.Visible = False
                                     EvriDor.My.MyProject.Forms.SetAnswersOptions.Visible = False
                                 End Try
                             End Sub))
    End Sub

    ''' <summary>
    ''' Previous answers shows SAP.txt (shipped empty) a row a line, numbering the filters 1 to 29
    ''' and again from 1, afresh each time; choosing a saved list (SAPn, listed when the window is
    ''' made) shows that file.
    ''' </summary>
    <Fact>
    Public Sub PreviousAnswersAndSavedListViewsShowTheSAPFiles()
        Ui.Run(Sub() Keeping(SapFiles(),
                             Sub()
                                 Dim results = EvriDor.My.MyProject.Forms.SetAnswersViewResults
                                 CallHandler(OpenOptions(), "btnViewPreviousAnswers_Click")
                                 Assert.Equal(0, Count(results.dgvSAVR))
                                 File.WriteAllLines(Ui.Db("Answers/SAP.txt"), Enumerable.Range(1, 30).Select(Function(n) n.ToString("000") & " 07 10 20 42 51 18 12/11/2026 $123,000,000"))
                                 File.WriteAllLines(Ui.Db("Answers/SAP6.txt"), {"001 01 02 03 04 05 06 12/01/2026 $1"})
                                 File.WriteAllLines(Ui.Db("Answers/SAP7.txt"), {"012 03 14 22 37 41 09 12/04/2026 $5", "300 05 08 28 47 65 03 12/08/2026 $7"})
                                 Dim keep = FilterFile
                                 Dim o = OpenOptions()
                                 Try
                                     CallHandler(o, "btnViewPreviousAnswers_Click")
                                     CallHandler(o, "btnViewPreviousAnswers_Click")
                                     Assert.True(results.Visible)
                                     Assert.Equal(30, Count(results.dgvSAVR))
                                     Assert.Equal({"1", "001", "07", "10", "20", "42", "51", "18", "12/11/2026 $123,000,000"}, Row(results.dgvSAVR, 0))
                                     Assert.Equal({"29", "029"}, Row(results.dgvSAVR, 28).Take(2))
                                     Assert.Equal({"1", "030"}, Row(results.dgvSAVR, 29).Take(2))

                                     Dim list = EvriDor.My.MyProject.Forms.SetAnswersList
                                     o.cmbVSA.SelectedItem = "SAP6"
                                     Assert.Equal({"001", "01", "02", "03", "04", "05"}, Row(list.dgvSetAL, 0))
                                     o.cmbVSA.SelectedItem = "SAP7"
                                     Assert.True(list.Visible)
                                     Assert.Equal(2, Count(list.dgvSetAL))
                                     Assert.Equal({"012", "03", "14", "22", "37", "41"}, Row(list.dgvSetAL, 0))
                                     Assert.Equal({"300", "05", "08", "28", "47", "65"}, Row(list.dgvSetAL, 1))
                                 Finally
                                     FilterFile = keep
                                     EvriDor.My.MyProject.Forms.SetAnswersViewResults.Visible = False
                                     EvriDor.My.MyProject.Forms.SetAnswersList.Visible = False
                                     o.Visible = False
                                 End Try
                             End Sub))
    End Sub

    ''' <summary>The statistics add to what the module holds, so a test of them starts from nothing.</summary>
    Private Shared Sub ClearStats()
        For Each name As String In {"saTMAA", "stc", "y", "pa"}
            For n As Integer = 1 To 29
                Dim values = CType(GetType(EvriDor.mdlPublic).GetField(name & n).GetValue(Nothing), Array)
                Array.Clear(values, 0, values.Length)
            Next
        Next
    End Sub

    ''' <summary>
    ''' With no past draws (an empty history) the set-answer averages have no share to give: the
    ''' answers show a blank percentage, but for the fixed 99% of set 1.
    ''' </summary>
    <Fact>
    Public Sub StartStatsOverAnEmptyHistoryGiveNoPercentage()
        Ui.Run(Sub() Keeping({"MM_Drawings_Compare.txt"},
                             Sub()
                                 ClearStats()
                                 File.WriteAllText(Ui.Db("MM_Drawings_Compare.txt"), "")
                                 Dim averages = EvriDor.My.MyProject.Forms.frmGetAveragesAnswers.dgvGetAverageAnswer
                                 averages.Rows.Clear()
                                 Call New TestModeAnswersAllCode().LoadTestModeAnswersAll()
                                 Call New SetAnswersStatsCode().SetStatsCode()
                                 Assert.Equal({"1 | 99%", "34  | %"}, Row(averages, 0).Take(2))
                             End Sub))
    End Sub

    ''' <summary>
    ''' Auto Set Answers with a number label left empty (no draw read) pads the others and writes
    ''' the smart list; saving the sorted answer counts to a locked Previous/Array.txt fails with
    ''' the error, not in silence.
    ''' </summary>
    <Fact>
    Public Sub AutoSetAnswersTakesAnEmptyLabelAndSavingAnswersReportsAFailure()
        Ui.Run(Sub() Keeping({"Filters/Smart_List_Test.txt", "Previous/Array.txt"},
                             Sub()
                                 Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                                 f.lblWb1.Text = "" : f.lblWb2.Text = "4" : f.lblWb3.Text = "22" : f.lblWb4.Text = "37" : f.lblWb5.Text = "41" : f.lblPb.Text = "9"
                                 Try
                                     CallHandler(f, "btnAutoSA_Click")
                                     Assert.Equal(" 04 22 37 41 09", File.ReadAllText(Ui.Db("Filters/Smart_List_Test.txt")))
                                 Finally
                                     AutoSetA = False
                                     f.chkBoxSL.Checked = False
                                     f.chkAll.Checked = False
                                 End Try
                                 Using locked As New FileStream(Ui.Db("Previous/Array.txt"), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
                                     Assert.ThrowsAny(Of IOException)(Sub() Call New ArraySetAnswers().ArraySortSetAnswers())
                                 End Using
                             End Sub))
    End Sub

    ''' <summary>
    ''' The start's test-mode statistics (LoadTestModeAnswersAll, then SetStatsCode, as FrmSYDEDEX_Load
    ''' runs them when online) over the shipped answers: View All holds every filter's scores a row
    ''' a draw; the set-answer stats hold "answer | how many lines share it" and the averages
    ''' "answer | share of the 120 draws, rounded up to a tenth, %" for each set's first answers
    ''' (Filter6's third line scores 0, as 21 lines do); Auto Calculate then writes each set's
    ''' first two answers into its SetAnswers pair, the lower first, and Filter29's label 28.
    ''' </summary>
    <Fact>
    Public Sub StartStatsFillTheAnswerGridsAndAutoCalculateSetsTheRanges()
        Ui.Run(Sub()
                   ClearStats()
                   Dim all = EvriDor.My.MyProject.Forms.TestModeAnswersAll.dgvTMAA
                   Dim stats = EvriDor.My.MyProject.Forms.SetAnswersViewStats.dgvViewStats
                   Dim averages = EvriDor.My.MyProject.Forms.frmGetAveragesAnswers.dgvGetAverageAnswer
                   all.Rows.Clear() : stats.Rows.Clear() : averages.Rows.Clear()
                   Dim sa = EvriDor.My.MyProject.Forms.SetAnswers
                   Dim boxes = Enumerable.Range(1, 29).SelectMany(Function(n) {"sAF" & n, "sAF" & n & "b"}).Select(Function(b) sa.Controls.Find(b, True)(0)).ToArray()
                   Dim ranges = boxes.Select(Function(b) b.Text).ToArray()
                   Dim o = OpenOptions()
                   Try
                       Call New TestModeAnswersAllCode().LoadTestModeAnswersAll()
                       Call New SetAnswersStatsCode().SetStatsCode()

                       CallHandler(o, "btnViewAllTMA_Click")
                       Assert.True(EvriDor.My.MyProject.Forms.TestModeAnswersAll.Visible)
                       Assert.Equal(1000, Count(all))
                       Assert.Equal("Filter21:", all.Columns(21).Name)
                       Assert.Equal({"1", "1  ", "34 "}, Row(all, 0).Take(3))
                       Assert.Equal({"300", "295"}, {Row(all, 0)(21), Row(all, 1)(21)})
                       Assert.Null(Row(all, 0)(18))
                       Assert.Equal("120", Row(all, 119)(0))
                       Assert.Null(Row(all, 120)(21))

                       CallHandler(o, "btnSAStats_Click")
                       Assert.True(EvriDor.My.MyProject.Forms.SetAnswersViewStats.Visible)
                       Assert.Equal(10, Count(stats))
                       Assert.Equal({"1 | 120", "34  | 44"}, Row(stats, 0).Take(2))
                       Assert.Equal({"300 | 2", "295 | 3"}, {Row(stats, 0)(20), Row(stats, 1)(20)})
                       Assert.Equal({"0   | 21", "1 | "}, {Row(stats, 2)(5), Row(stats, 0)(17)})

                       CallHandler(o, "btnSetAnswersPer_Click")
                       Assert.True(EvriDor.My.MyProject.Forms.frmGetAveragesAnswers.Visible)
                       Assert.Equal({"1 | 99%", "34  | 40%"}, Row(averages, 0).Take(2))
                       Assert.Equal({"300 | 10%", "295 | 10%", "0   | 20%"}, {Row(averages, 0)(20), Row(averages, 1)(20), Row(averages, 2)(5)})

                       ' Auto Calculate ends on a message box, answered by a timer.
                       Dim answered = False
                       Dim answer As New Timer With {.Interval = 100}
                       AddHandler answer.Tick, Sub()
                                                   Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(m) m.Modal)
                                                   If box IsNot Nothing Then
                                                       answered = True
                                                       box.DialogResult = DialogResult.OK
                                                   End If
                                               End Sub
                       answer.Start()
                       CallHandler(o, "btnAutoCA_Click")
                       answer.Stop()
                       Assert.True(answered)
                       Assert.Equal({"1", "1"}, {sa.sAF1.Text, sa.sAF1b.Text})
                       Assert.Equal({"295", "300", "28", "28"}, {sa.sAF21.Text, sa.sAF21b.Text, sa.sAF29.Text, sa.sAF29b.Text})
                       Assert.All(Enumerable.Range(0, 29), Sub(n) Assert.True(Val(boxes(2 * n).Text) <= Val(boxes(2 * n + 1).Text)))
                       Assert.Equal({"34 ", "34 "}, {sa.sAF2.Text, sa.sAF2b.Text})
                       Assert.True(sa.Visible)
                   Finally
                       For b As Integer = 0 To boxes.Length - 1
                           boxes(b).Text = ranges(b)
                       Next
                       sa.Visible = False
                       EvriDor.My.MyProject.Forms.TestModeAnswersAll.Visible = False
                       EvriDor.My.MyProject.Forms.SetAnswersViewStats.Visible = False
                       EvriDor.My.MyProject.Forms.frmGetAveragesAnswers.Visible = False
                       o.Visible = False
                   End Try
               End Sub)
    End Sub

End Class
