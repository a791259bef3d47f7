''' <summary>
''' Filter28 (Sorted Numbers) and Filter29 (Compare with Previous Drawings) run as the window runs
''' them, against the shipped history of 120 draws (newest first).
''' </summary>
Public Class Filters28And29Tests

    ''' <summary>
    ''' A test-mode run of Filter28 alone over lines of its own as Smart_List--(Test).txt: each
    ''' check that a line fails is one line of Previous/TestMode/Failed/Filter28.txt, "score check
    ''' matched". Of the 60 newest draws, the sorted first to fifth numbers begin p1 1 2 3,
    ''' p2 2 3 7, p3 8 12 14, p4 18 20 23, p5 30 44 48; the position lists of the line's own draw
    ''' hold its history line and the next (draw 6: 13 14 24 25 48, then 08 27 55 64 69).
    ''' </summary>
    <Fact>
    Public Sub Filter28TestModeFailsEachCheckItsLineMatches()
        Dim lines = {"08 18 30 61 65 10", ' 8 18 30 is p3 p4 p5, first three (46); 18 30 is p4 p5 (13)
                     "08 30 63 66 69 10", ' 8 30 is p3 p5 (24)
                     "20 30 63 66 69 10", ' 20 30 is the next p4 with p5 (75)
                     "12 30 63 66 69 10", ' 12 30 is the next p3 with p5 (87)
                     "03 12 30 60 70 10", ' 3 12 is p2 p3 (5) and the next p1 with p3 (79); 12 30 as above, second and third (88)
                     "02 04 30 40 50 10"} ' 2 with 4 is the third position's 24, in both position blocks (130 to 150, 193 to 213)
        Dim names = {"Filters/Smart_List--(Test).txt", "Previous/TestMode/Filter28.txt", "Previous/TestMode/Failed/Filter28.txt", "Previous/Other/Sorted_Numbers.txt"}
        Ui.Run(Sub()
                   Keeping(names,
                           Sub()
                               File.WriteAllLines(Ui.Db(names(0)), lines)
                               Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                               f.Show()
                               FilterNumber = 1
                               Try
                                   f.chkBoxTM.Checked = True
                                   f.ChkFilter28.Enabled = True
                                   f.ChkFilter28.CheckState = CheckState.Checked
                                   f.CmdStartm_Click_1(f.cmdStartm, EventArgs.Empty)
                               Finally
                                   f.chkBoxTM.Checked = False
                                   Test_Mode = False
                                   f.ChkFilter28.CheckState = CheckState.Unchecked
                                   f.ChkFilter28.Enabled = True
                               End Try
                               Assert.Equal({"230 13 1", "230 46 1", "231 24 1", "231 75 0", "231 87 0",
                                             "229 5 2", "229 79 2", "229 88 2",
                                             "224 130 1", "224 134 1", "224 142 1", "224 150 1", "224 193 1", "224 197 1", "224 205 1", "224 213 1"},
                                            File.ReadAllLines(Ui.Db(names(2))))
                           End Sub)
               End Sub)
    End Sub

    ''' <summary>
    ''' Check Answers with Filter29 alone. Tests 24 to 27 look for the line among a range of history
    ''' rows chosen by its first number; a first number of 18 or more chooses none, whatever the line
    ''' before chose: 01 chooses rows 1 to 7, where row 5 (16 19 38 54 70) ends as the last line does,
    ''' and that line still scores as it does first.
    ''' </summary>
    <Fact>
    Public Sub Filter29ScoresALineAsAfterAnyOther()
        Ui.Run(Sub()
                   Dim s = Stages.Scores(29, "18 20 38 54 70 10", "01 02 03 04 05 10", "18 20 38 54 70 10")
                   Assert.Equal(s(0), s(2))
               End Sub)
    End Sub

End Class
