''' <summary>
''' Runs one filter stage as the window runs it, over lines of the tests' own, against the latest
''' draws of the shipped history (newest first: 07 10 20 42 51 / 18, 05 08 28 47 65 / 03,
''' 09 12 31 54 55 / 02). Call these on the UI thread; the files a run reads or writes are put back.
''' </summary>
Public Module Stages

    ''' <summary>
    ''' Check Answers with ChkFilter{n} alone over lines as lotto_filter30.txt: the scores written
    ''' to Database/Answers/Filter{n}.txt, one a line.
    ''' </summary>
    Public Function Scores(n As Integer, ParamArray lines As String()) As Integer()
        Dim answers = "Answers/Filter" & n & ".txt"
        Dim result As Integer() = Nothing
        Keeping({"Filters/lotto_filter30.txt", "Filters/lotto_filter1.txt", answers},
                Sub()
                    File.WriteAllLines(Db("Filters/lotto_filter30.txt"), lines)
                    Run(n, EvriDor.My.MyProject.Forms.frmSYDEDEX.chkBoxCA)
                    result = File.ReadAllLines(Db(answers)).Select(Function(s) CInt(s.Trim())).ToArray()
                End Sub)
        Return result
    End Function

    ''' <summary>
    ''' A small-list run with ChkFilter{n} alone and its range boxes set to low and high: the lines
    ''' that it keeps in lotto_filter1.txt.
    ''' </summary>
    Public Function Kept(n As Integer, low As String, high As String, ParamArray lines As String()) As String()
        Dim result As String() = Nothing
        Keeping({"Filters/Smart_List_Small.txt", "Filters/lotto_filter1.txt"},
                Sub()
                    File.WriteAllLines(Db("Filters/Smart_List_Small.txt"), lines)
                    Dim sa = EvriDor.My.MyProject.Forms.SetAnswers
                    sa.Controls("sAF" & n).Text = low : sa.Controls("sAF" & n & "b").Text = high
                    Run(n, EvriDor.My.MyProject.Forms.frmSYDEDEX.chkBoxSD)
                    result = File.ReadAllLines(Db("Filters/lotto_filter1.txt"))
                End Sub)
        Return result
    End Function

    Private Sub Run(n As Integer, mode As CheckBox)
        Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
        Dim box = CType(f.Controls.Find("ChkFilter" & n, True)(0), CheckBox)
        f.Show()
        Test_Mode = False
        Call New Last15().Last15WithSingles()
        Call New Last15SecondPass().Last15WithSingles_Second_Pass()
        FilterNumber = 1
        Try
            mode.Checked = True
            box.Enabled = True
            box.CheckState = CheckState.Checked
            f.CmdStartm_Click_1(f.cmdStartm, EventArgs.Empty)
        Finally
            mode.Checked = False
            box.CheckState = CheckState.Unchecked
            box.Enabled = True
        End Try
    End Sub

End Module
