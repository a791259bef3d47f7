''' <summary>
''' The filter runs as the window starts them: a mode box (or a resume name) and some ChkFilterN
''' boxes, then the start handler, which each stage calls again to chain into the next. Filters
''' 3, 4, 21 and 26 are fast on short lists.
''' </summary>
Public Class FilterRunTests

    ' Filter21 scores these 324, 323, 278 and 322 against the seed history (see Filter21Tests), so
    ' its range 300 to 324 drops the third line alone.
    Private ReadOnly Lines As String() = {"66 67 68 69 70 25", "35 40 50 60 69 10", "06 07 08 29 51 18", "35 40 50 60 70 10"}

    ''' <summary>Shows the window, reads the latest draws, sets the stages' ranges and checks the boxes.</summary>
    Private Sub Prepare(ParamArray boxes As CheckBox())
        Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
        f.Show()
        Test_Mode = False
        Call New Last15().Last15WithSingles()
        FilterNumber = 1
        Dim sa = EvriDor.My.MyProject.Forms.SetAnswers
        sa.sAF3.Text = "0" : sa.sAF3b.Text = "22"
        sa.sAF4.Text = "0" : sa.sAF4b.Text = "12"
        sa.sAF21.Text = "300" : sa.sAF21b.Text = "324"
        sa.sAF26.Text = "0" : sa.sAF26b.Text = "999"
        For Each box In boxes
            box.Enabled = True
            box.CheckState = CheckState.Checked
        Next
    End Sub

    ''' <summary>Unchecks the mode boxes and the resume name, and enables the stage boxes again.</summary>
    Private Sub Restore(f As frmSYDEDEX, ParamArray boxes As CheckBox())
        f.chkBoxSD.Checked = False : f.chkBoxCA.Checked = False : f.chkBoxTM.Checked = False
        f.CmbResume.Text = String.Empty
        Test_Mode = False
        For Each box In boxes
            box.CheckState = CheckState.Unchecked
            box.Enabled = True
        Next
    End Sub

    ''' <summary>Runs body on the UI thread, keeping the named files as they were.</summary>
    Private Shared Sub RunKeeping(names As String(), body As Action)
        Ui.Run(Sub() Keeping(names, body))
    End Sub

    Private Shared Function Output(n As Integer) As String()
        Return File.ReadAllLines(Ui.Db("Filters/lotto_filter" & n & ".txt"))
    End Function

    ' What a small-list run of up to three stages reads and writes.
    Private ReadOnly SmallListFiles As String() = {"Filters/Smart_List_Small.txt", "Filters/lotto_filter1.txt", "Filters/lotto_filter2.txt", "Filters/lotto_filter3.txt"}

    ''' <summary>Writes Lines as the small list and runs the boxes' stages over it.</summary>
    Private Sub RunSmallList(f As frmSYDEDEX, ParamArray boxes As CheckBox())
        File.WriteAllLines(Ui.Db("Filters/Smart_List_Small.txt"), Lines)
        Prepare(boxes)
        f.chkBoxSD.Checked = True
        f.CmdStartm_Click_1(f.cmdStartm, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The small list with boxes 26, 3 and 21 checked: stage 1 is Filter03 (keeps all), stage 2
    ''' Filter21 (drops the third line), stage 3 Filter26 (keeps all), each ticked and unchecked.
    ''' </summary>
    <Fact>
    Public Sub SmallListRunsEachCheckedStageInOrder()
        RunKeeping(SmallListFiles,
                   Sub()
                       Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                       Dim boxes = {f.ChkFilter26, f.ChkFilter3, f.ChkFilter21}
                       Try
                           f.picCheck03.Visible = False : f.picCheck21.Visible = False : f.picCheck26.Visible = False
                           RunSmallList(f, boxes)

                           Assert.Equal(Lines, Output(1))
                           Assert.Equal({Lines(0), Lines(1), Lines(3)}, Output(2))
                           Assert.Equal({Lines(0), Lines(1), Lines(3)}, Output(3))
                           Assert.Equal(4, FilterNumber)
                           f.tabPBFS.SelectedTab = f.tabFilters
                           Assert.True(f.picCheck03.Visible AndAlso f.picCheck21.Visible AndAlso f.picCheck26.Visible)
                           Assert.All(boxes, Sub(b) Assert.Equal(CheckState.Unchecked, b.CheckState))
                           Assert.Equal("3", f.lblDT.Text)
                           Assert.Equal("Finished...", f.lblFilterName.Text)
                       Finally
                           Restore(f, boxes)
                       End Try
                   End Sub)
    End Sub

    ''' <summary>
    ''' A stage that keeps no line leaves the run on its input: with Filter17's range 9 to 9 (it
    ''' scores up to 5) at stage 2, Filter26 reads lotto_filter1 again, all four lines, and writes
    ''' them as lotto_filter2.
    ''' </summary>
    <Fact>
    Public Sub StageThatKeepsNoLineLeavesTheNextStageOnItsInput()
        RunKeeping(SmallListFiles,
                   Sub()
                       Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                       Dim sa = EvriDor.My.MyProject.Forms.SetAnswers
                       Dim boxes = {f.ChkFilter3, f.ChkFilter17, f.ChkFilter26}
                       Try
                           sa.sAF17.Text = "9" : sa.sAF17b.Text = "9"
                           RunSmallList(f, boxes)
                           Assert.Equal(Lines, Output(2))
                           Assert.Equal({"4", "Finished..."}, {f.lblDT.Text, f.lblFilterName.Text})
                       Finally
                           sa.sAF17.Text = "0" : sa.sAF17b.Text = "5"
                           Restore(f, boxes)
                       End Try
                   End Sub)
    End Sub

    ''' <summary>
    ''' After a small-list run through stages 1 (Filter03) and 2 (Filter21), entering the Settings
    ''' page lists lotto_filter1; choosing it and Select clears the mode box, and the run reads it
    ''' and writes its stage (Filter26, keeps all) as lotto_filter2.txt.
    ''' </summary>
    <Fact>
    Public Sub ResumeReadsTheChosenSavedListAndWritesTheNextStage()
        RunKeeping(SmallListFiles,
                   Sub()
                       Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                       Try
                           RunSmallList(f, f.ChkFilter3, f.ChkFilter21)
                           Assert.Equal({Lines(0), Lines(1), Lines(3)}, Output(2))

                           f.ChkFilter26.Enabled = True : f.ChkFilter26.Checked = True
                           f.chkBoxSD.Checked = True
                           f.CmbResume.Items.Clear()
                           CallHandler(f, "TabSetings_Click", f.tabSetings)
                           f.CmbResume.SelectedItem = "lotto_filter1"
                           CallHandler(f, "BtnSelectResume_Click", f.btnSelectResume)
                           Assert.False(f.chkBoxSD.Checked)
                           f.CmdStartm_Click_1(f.cmdStartm, EventArgs.Empty)

                           Assert.Equal(Lines, Output(1))
                           Assert.Equal(Lines, Output(2))
                           Assert.Equal(3, FilterNumber)
                           Assert.Equal("Finished...", f.lblFilterName.Text)
                       Finally
                           Restore(f, f.ChkFilter3, f.ChkFilter21, f.ChkFilter26)
                       End Try
                   End Sub)
    End Sub

    ''' <summary>
    ''' With the CA box, Filter03 and Filter21 each score the 120 lines of lotto_filter30.txt into
    ''' Database/Answers/FilterN.txt, one score a line, the last being the score kept in SATM.
    ''' </summary>
    <Fact>
    Public Sub CheckAnswersScoresTheListIntoAnswers()
        RunKeeping({"Answers/Filter3.txt", "Answers/Filter21.txt", "Filters/lotto_filter1.txt", "Filters/lotto_filter2.txt"},
                   Sub()
                       Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                       Try
                           Prepare(f.ChkFilter3, f.ChkFilter21)
                           f.chkBoxCA.Checked = True
                           f.CmdStartm_Click_1(f.cmdStartm, EventArgs.Empty)

                           For Each n In {3, 21}
                               Dim answers = File.ReadAllLines(Ui.Db("Answers/Filter" & n & ".txt"))
                               Assert.Equal(120, answers.Length)
                               Assert.All(answers, Sub(a) Assert.Matches("^\d+ *$", a))
                               Assert.Equal(SATM(n), answers(119).Trim())
                           Next
                           Assert.Equal("Finished...", f.lblFilterName.Text)
                       Finally
                           Restore(f, f.ChkFilter3, f.ChkFilter21)
                       End Try
                   End Sub)
    End Sub

    ''' <summary>
    ''' A test-mode run with Filter04, Filter21 and Filter28 over the shipped history writes
    ''' Previous/TestMode/FilterN.txt, one line per draw of Smart_List--(Test).txt: the score alone
    ''' in the first three characters, then the draw. The program's own answers over this history,
    ''' each filter run alone, are shipped, so the lines match them. No stage output is written.
    ''' </summary>
    <Fact>
    Public Sub TestModeWritesOneScoreLinePerDraw()
        Dim names = {"Previous/TestMode/Filter4.txt", "Previous/TestMode/Filter21.txt", "Previous/TestMode/Filter28.txt", "Filters/lotto_filter1.txt",
                     "Previous/TestMode/Failed/Filter4.txt", "Previous/TestMode/Failed/Filter21.txt", "Previous/TestMode/Failed/Filter28.txt", "Previous/Other/Sorted_Numbers.txt"}
        RunKeeping(names,
                   Sub()
                       Dim shipped = names.Take(3).Select(Function(n) File.ReadAllText(Ui.Db(n))).ToArray()
                       File.Delete(Ui.Db(names(3)))
                       Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                       Try
                           Prepare(f.ChkFilter4, f.ChkFilter21, f.ChkFilter28)
                           f.chkBoxTM.Checked = True
                           f.CmdStartm_Click_1(f.cmdStartm, EventArgs.Empty)
                           Assert.Equal("Finished...", f.lblFilterName.Text)
                       Finally
                           Restore(f, f.ChkFilter4, f.ChkFilter21, f.ChkFilter28)
                       End Try

                       Dim draws = File.ReadAllLines(Ui.Db("Filters/Smart_List--(Test).txt"))
                       For Each i In {0, 1, 2}
                           Dim written = File.ReadAllLines(Ui.Db(names(i)))
                           Assert.Equal(draws.Length, written.Length)
                           For d = 0 To draws.Length - 1
                               Assert.Matches("^\d+ *$", written(d).Substring(0, 3))
                               Assert.Equal(draws(d).Substring(0, 14), written(d).Substring(3).Trim().Substring(0, 14))
                           Next
                           Assert.Equal(shipped(i), File.ReadAllText(Ui.Db(names(i))))
                       Next
                       Assert.False(File.Exists(Ui.Db(names(3))))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Check Answers with Filter01, Filter21 and Filter28, after a test-mode run and with the input
    ''' name and stage the start leaves: Filter01 reads lotto_filter30.txt too, and Filter21 and
    ''' Filter28 score it as before the test-mode run, without writing Filter21's test-mode log.
    ''' </summary>
    <Fact>
    Public Sub CheckAnswersAfterTestModeScoresTheWholeHistory()
        Dim names = {"Answers/Filter21.txt", "Previous/TestMode/Filter21.txt", "Previous/TestMode/Filter4.txt", "Previous/TestMode/Failed/Filter4.txt", "Filters/lotto_filter1.txt", "Answers/Filter28.txt", "Filters/lotto_filter30.txt"}
        RunKeeping(names,
                   Sub()
                       Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                       ' Test mode leaves the oldest draw's numbers (11 22 27 40 54) in Filter28's
                       ' position lists, where 02 then 07 matches 27; after the start they are empty.
                       File.WriteAllLines(Ui.Db(names(6)), {"02 07 30 40 50 10", "07 10 20 42 51 18"})
                       ReDim fpo(100000), spo(100000), tpo(100000), frpo(100000), fipo(100000)
                       Try
                           Prepare(f.ChkFilter21, f.ChkFilter28)
                           f.chkBoxCA.Checked = True
                           f.CmdStartm_Click_1(f.cmdStartm, EventArgs.Empty)
                           Dim fresh = File.ReadAllText(Ui.Db(names(0)))
                           Dim fresh28 = File.ReadAllText(Ui.Db(names(5)))
                           Dim testLog = File.ReadAllText(Ui.Db(names(1)))

                           Prepare(f.ChkFilter4)
                           f.chkBoxCA.Checked = False
                           f.chkBoxTM.Checked = True
                           f.CmdStartm_Click_1(f.cmdStartm, EventArgs.Empty)
                           For Each box In {f.ChkFilter1, f.ChkFilter21, f.ChkFilter28}
                               box.Enabled = True : box.Checked = True
                           Next
                           f.chkBoxCA.Checked = True
                           FilterFile = "Filter29.txt" : FilterNumber = 1
                           f.CmdStartm_Click_1(f.cmdStartm, EventArgs.Empty)

                           Assert.Equal("Finished...", f.lblFilterName.Text)
                           Assert.Equal(fresh, File.ReadAllText(Ui.Db(names(0))))
                           Assert.Equal(testLog, File.ReadAllText(Ui.Db(names(1))))
                           Assert.Equal(fresh28, File.ReadAllText(Ui.Db(names(5))))
                       Finally
                           Restore(f, f.ChkFilter1, f.ChkFilter4, f.ChkFilter21, f.ChkFilter28)
                       End Try
                   End Sub)
    End Sub

    ''' <summary>
    ''' Defaults, then small ranges, then Create, its question answered Yes and the closing restart
    ''' question No by a timer. The list holds the ascending sets of 2-4, 3-4, 11-12, 20-21, 36-37
    ''' in loop order, each with a bonus of 01 to 25.
    ''' </summary>
    <Fact>
    Public Sub CreateMasterDatabaseWritesTheAscendingSetsInRange()
        RunKeeping({"Filters/Smart_List.txt"},
                   Sub()
                       Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                       f.Show()
                       CallHandler(f, "BtnDefaults_Click", f.btnDefaults)
                       f.txtFirstNumberMaxMD.Text = "4" : f.txtSecondNumberMaxMD.Text = "4" : f.txtThirdNumberMaxMD.Text = "12"
                       f.txtForthNumberMaxMD.Text = "21" : f.txtFifthNumberMaxMD.Text = "37"
                       f.txtFirstNumberMinMD.Text = "2" : f.txtSecondNumberMinMD.Text = "3" : f.txtThirdNumberMinMD.Text = "11"
                       f.txtForthNumberMinMD.Text = "20" : f.txtFifthNumberMinMD.Text = "36"
                       Dim questions As New List(Of String)
                       Dim answer As New Timer With {.Interval = 100}
                       AddHandler answer.Tick, Sub()
                                                   Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal)
                                                   If box IsNot Nothing Then
                                                       questions.Add(box.Text)
                                                       box.DialogResult = If(box.Text = "Restart", DialogResult.No, DialogResult.Yes)
                                                   End If
                                               End Sub
                       ' As a filter stage leaves it: the count of lines it kept.
                       ResultsSave = 3
                       answer.Start()
                       Try
                           CallHandler(f, "BtnCreate_Click", f.btnCreate)
                       Finally
                           answer.Stop()
                       End Try
                       Assert.Equal({"The Question", "Restart"}, questions)
                       Assert.Equal("Master Database Created Successfully...", f.Label5.Text)

                       Dim expected = From a In Enumerable.Range(2, 3) From b In {3, 4} From c In {11, 12} From d In {20, 21} From e In {36, 37}
                                      Where a < b Select String.Format("{0:00} {1:00} {2} {3} {4}", a, b, c, d, e)
                       Dim written = File.ReadAllLines(Ui.Db("Filters/Smart_List.txt"))
                       Assert.Equal(expected, written.Select(Function(l) Mid(l, 1, 14)))
                       Assert.All(written, Sub(l) Assert.Matches("^ (0[1-9]|1\d|2[0-5])$", l.Substring(14)))
                   End Sub)
    End Sub

    ''' <summary>
    ''' The input each mode box chooses, the resume name when no box is checked, and the argument
    ''' when there is neither. Test mode alone sets Test_Mode and starts the stage at 1; a resume
    ''' goes on from its stage, once.
    ''' </summary>
    <Fact>
    Public Sub GetFilterFileNameChoosesTheInputByModeBox()
        Ui.Run(Sub()
                   Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                   Try
                       For Each mode In {Tuple.Create(f.chkBoxMD, "Smart_List.txt"), Tuple.Create(f.chkBoxSD, "Smart_List_Small.txt"), Tuple.Create(f.chkBoxSL, "Smart_List_Test.txt"), Tuple.Create(f.chkBoxTM, "Smart_List--(Test).txt")}
                           mode.Item1.Checked = True
                           FilterNumber = 5
                           Assert.Equal(mode.Item2, GetFilterFileName("lotto_filter30.txt"))
                           Assert.Equal(mode.Item1 Is f.chkBoxTM, Test_Mode)
                           Assert.Equal(If(mode.Item1 Is f.chkBoxTM, 1, 5), FilterNumber)
                       Next
                       f.chkBoxTM.Checked = False
                       f.CmbResume.Text = "lotto_filter30"
                       Assert.Equal("lotto_filter30.txt", GetFilterFileName("lotto_filter1.txt"))
                       Assert.False(Test_Mode)
                       ' The resumed list is stage 30: the run's first stage is 31, counting its 120 lines.
                       Assert.Equal({"31", "120", ""}, {CStr(FilterNumber), f.lblDT.Text, f.CmbResume.Text})
                       f.CmbResume.Text = String.Empty
                       Assert.Equal("lotto_filter30.txt", GetFilterFileName("lotto_filter30.txt"))
                   Finally
                       f.chkBoxMD.Checked = False : f.chkBoxSD.Checked = False : f.chkBoxSL.Checked = False : f.chkBoxTM.Checked = False
                       f.CmbResume.Text = String.Empty
                       Test_Mode = False
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' In test mode, with TestModeiCount n, Last15 fills BothLastA and BothLast_PBA from line n of
    ''' the history on, the draws before the one under test, and past the last line reads nothing.
    ''' </summary>
    <Fact>
    Public Sub Last15InTestModeReadsFromTheLineAfterTheDrawUnderTest()
        Ui.Run(Sub()
                   Dim history = File.ReadAllLines(Ui.Db("MM_Drawings_Compare.txt"))
                   Dim fill = Sub()
                                  For j = 1 To 15 : BothLastA(j) = "x" : Next
                                  For j = 1 To 3 : BothLast_PBA(j) = "x" : Next
                              End Sub
                   Try
                       Test_Mode = True
                       fill()
                       TestModeiCount = history.Length - 1
                       Call New Last15().Last15WithSingles()
                       Dim expected = history.Skip(history.Length - 2).SelectMany(Function(l) l.Substring(0, 14).Split(" "c)).Concat({"x", "x", "x", "x", "x"})
                       Assert.Equal(expected, BothLastA.Skip(1).Take(15))
                       Assert.Equal({history(history.Length - 2).Substring(15, 2), history(history.Length - 1).Substring(15, 2), "x"}, BothLast_PBA.Skip(1).Take(3))
                       fill()
                       TestModeiCount = history.Length + 1
                       Call New Last15().Last15WithSingles()
                       Assert.All(BothLastA.Skip(1).Take(15).Concat(BothLast_PBA.Skip(1).Take(3)), Sub(v) Assert.Equal("x", v))
                   Finally
                       Test_Mode = False
                       Call New Last15().Last15WithSingles()
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' The elapsed-time tick at a stage's start, lblFT and lblFNM still 0 and no rate yet, keeps the
    ''' previous remaining-time estimate instead of dividing by zero.
    ''' </summary>
    <Fact>
    Public Sub Timer2TickBeforeAnyCountKeepsTheEstimate()
        Ui.Run(Sub()
                   Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                   f.lblDT.Text = "120" : f.lblFT.Text = "0" : f.lblFNM.Text = "0"
                   Start_Total = 0 : Calculate_Total = 7
                   CallHandler(f, "Timer2_Tick", f.Timer2)
                   Assert.Equal(7, Remain_Time)
                   Assert.Equal("Calculations Second: (0)", f.lblPerSecond.Text)
               End Sub)
    End Sub

End Class
