' Scores each line of a six-number combination file against arithmetic rules built from the line's
' own numbers and the BothLastA values, and keeps the lines whose score falls inside the range set
' on the SetAnswers form. The constructor does all the work: it picks the input file, clears
' earlier output, reads and scores each line while updating frmSYDEDEX, writes the kept lines to
' lotto_filter{FilterNumber}.txt, and then invokes CmdStartm_Click_1. Shared module state such as
' FilterNumber, FilterFile, Skip_Total, ResultsSave and Save1 carries results from one run to the
' next. A run that keeps at least one line advances FilterNumber.
Imports EvriDor.frmSYDEDEX
Imports EvriDor.mdlPublic
Imports System.IO

Namespace Filters
Public Class Filter10
    Sub New()
        ' The Smart List and CA boxes override the chosen file and force FilterNumber to 1, so the
        ' line count is taken from the file itself rather than from lblDT.
        FilterFile = GetFilterFile.GetFilterFileName(FilterFile)
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        My.Application.DoEvents()
        ' For the first filter, DbCount counts the input's lines into CountTotal. Later filters
        ' read the previous filter's output, lotto_filter{N-1}.txt, and take its size from lblDT.
        ' A run lowers lblDT by one for each rejected line.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = CStr(FileLength)
        End If
        If FilterNumber > 1 Then
            FilterFile = String.Format("lotto_filter{0}.txt",
                    FilterNumber - 1)
            FileLength = CInt(frmSYDEDEX.lblDT.Text)
        End If
        If FilterNumber < 1 Then FilterNumber = 1
        My.Application.DoEvents()
        Next_File = False
        Start_Total = 0
        SALoad = True
        ' Results are appended to lotto_filter{N}.txt later, so any old copy is deleted first
        ' unless Smart List or test mode is on.
        FilterFileSave = String.Format("lotto_filter{0}.txt",
                FilterNumber)
        FileDel = String.Format("{0}/Database/Filters/{1}",
                My.Application.Info.DirectoryPath, FilterFileSave)
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Test_Mode = False Then
                If IO.File.Exists(FileDel) Then IO.File.Delete(FileDel)
            End If
        End If
        ' Test mode appends to both TestMode logs on every line, so they are cleared here to hold
        ' only this run.
        If Test_Mode = True Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter10.txt"
            If File.Exists(FileDel) = True Then File.Delete(FileDel)
        End If
        If Test_Mode = True Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter10.txt"
            If File.Exists(FileDel) Then File.Delete(FileDel)
        End If
        ' The Answers file gets one appended row per line when CA is checked, so it is reset at
        ' the start.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter10.txt"
            If File.Exists(FileDel) = True Then File.Delete(FileDel)
        End If

        Dim SADD As String
        ' MCL holds one hit flag per rule, 0 or 1, indexed 1 to 32 and cleared after each line.
        Dim MCL(35) As Integer
        frmSYDEDEX.lblFilterName.Text = "(Numbers Add / Subtract From Last Drawings)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        ' Both arrays are filled from index 1, one slot per read line or per kept line, so they
        ' hold at most FileLength entries.
        Dim ResultsArray(FileLength) As String
        Dim TotalDAArray(FileLength) As String
        Dim r As Integer = 0
        ' Test mode always reads Smart_List--(Test).txt, whatever file was chosen above.
        If Test_Mode Then FilterFile = "Smart_List--(Test).txt"
        Using SR As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
            While SR.Peek >= 0
                ' Before each line is scored in test mode, both test counters advance by one and
                ' Last15WithSingles and Last15WithSingles_Second_Pass are run.
                If Test_Mode Then
                    TestModeiCount = TestModeiCount + 1
                    TestModeiCount_T = TestModeiCount_T + 1
                    Dim firstPass As New Last15
                    firstPass.Last15WithSingles()
                    Dim secondPass As New Last15SecondPass
                    secondPass.Last15WithSingles_Second_Pass()
                End If

                r = r + 1
                TotalDAArray(r) = SR.ReadLine
                Dim Bring_Together(7) As String
                ' Lines are fixed-width two-digit fields three characters apart, so "03 14 22 31
                ' 40 09" gives Bring_Together(1) = "03" through Bring_Together(6) = "09".
                Bring_Together(6) = Mid(TotalDAArray(r), 16, 2)
                Bring_Together(5) = Mid(TotalDAArray(r), 13, 2)
                Bring_Together(4) = Mid(TotalDAArray(r), 10, 2)
                Bring_Together(3) = Mid(TotalDAArray(r), 7, 2)
                Bring_Together(2) = Mid(TotalDAArray(r), 4, 2)
                Bring_Together(1) = Mid(TotalDAArray(r), 1, 2)
                Dim SingleA(7) As String
                ' SingleA and SingleB split each of the first five numbers into its first and
                ' second digit, so "14" gives "1" and "4".
                SingleA(1) = Mid(Bring_Together(1), 1, 1)
                SingleA(2) = Mid(Bring_Together(2), 1, 1)
                SingleA(3) = Mid(Bring_Together(3), 1, 1)
                SingleA(4) = Mid(Bring_Together(4), 1, 1)
                SingleA(5) = Mid(Bring_Together(5), 1, 1)
                Dim SingleB(7) As String
                SingleB(1) = Mid(Bring_Together(1), 2, 1)
                SingleB(2) = Mid(Bring_Together(2), 2, 1)
                SingleB(3) = Mid(Bring_Together(3), 2, 1)
                SingleB(4) = Mid(Bring_Together(4), 2, 1)
                SingleB(5) = Mid(Bring_Together(5), 2, 1)
                ' Start The Filter Rules
                If CInt(Math.Abs(Val(BothLastA(2)) - Val(Bring_Together(2)))) <= 43 Then MCL(1) = 1
                If Math.Abs(Val(BothLastA(5)) - Val(BothLastA(2))) = Val(Bring_Together(3)) Then MCL(2) = 1

                If Math.Abs(Val(BothLastA(5)) - Val(BothLastA(2))) = Val(Bring_Together(4)) Then MCL(3) = 1
                ' X10_ is BothLastA(11) capped at 10. Rules 4 to 7 test whether X10_ plus
                ' BothLastA(12) equals the first, second, fourth or fifth number.
                Dim X10_ As Integer = If(Val(BothLastA(11)) > 10, 10, Val(BothLastA(11)))

                If Math.Abs(Val(X10_) + Val(BothLastA(12))) = Val(Bring_Together(1)) Then MCL(4) = 1

                If Math.Abs(Val(X10_) + Val(BothLastA(12))) = Val(Bring_Together(2)) Then MCL(5) = 1
                If Math.Abs(Val(X10_) + Val(BothLastA(12))) = Val(Bring_Together(4)) Then MCL(6) = 1
                If Math.Abs(Val(X10_) + Val(BothLastA(12))) = Val(Bring_Together(5)) Then MCL(7) = 1
                ' C10_ caps the first number at 10. With a first number of 03 and a fourth of 31,
                ' C10_ + 31 = 34, so rules 8 to 10 are hit only if the first, second or third
                ' number is 34.
                Dim C10_ As Integer = If(Val(Bring_Together(1)) > 10, 10, Val(Bring_Together(1)))
                If Math.Abs(Val(C10_) + Val(Bring_Together(4))) = Val(Bring_Together(1)) Then MCL(8) = 1

                If Math.Abs(Val(C10_) + Val(Bring_Together(4))) = Val(Bring_Together(2)) Then MCL(9) = 1

                If Math.Abs(Val(C10_) + Val(Bring_Together(4))) = Val(Bring_Together(3)) Then MCL(10) = 1

                If Math.Abs(Val(C10_) + Val(Bring_Together(4))) = Val(Bring_Together(4)) Then MCL(11) = 1

                ' With a third number of 22, SADD is 12 and SADD2 is 32. Rule 13 is hit when the
                ' fifth number is 12, and rule 14 when the first number is 32.
                SADD = CStr(Math.Abs(Val(Bring_Together(3))) - 10)
                Dim SADD2 As String = CStr(Math.Abs(Val(Bring_Together(3))) + 10)
                If Val(SADD) = Val(Bring_Together(5)) Then MCL(13) = 1

                If Val(SADD2) = Val(Bring_Together(1)) Then MCL(14) = 1
                If Math.Abs(Val(BothLastA(7)) + Val(BothLastA(12))) = Val(Bring_Together(1)) Then MCL(15) = 1
                ' Rule 16 is set when the fifth number is 1 to 50 above the third; with 22 and 40,
                ' the step X = 18 matches. Rules 18 and 19 do the same for the fourth and fifth
                ' numbers against the first, over 1 to 70.
                For X = 1 To 50
                    If CInt(Val(Bring_Together(3)) + X) = Val(Bring_Together(5)) Then MCL(16) = 1
                Next X

                For X = 1 To 70
                    If CInt(Val(Bring_Together(1))) + X = Val(Bring_Together(4)) Then MCL(18) = 1
                Next X

                For X = 1 To 70
                    If CInt(Val(Bring_Together(1))) + X = Val(Bring_Together(5)) Then MCL(19) = 1
                Next X
                For X = 1 To 5
                    If Val(Bring_Together(X)) < 11 Then
                        If Math.Abs(Val(Bring_Together(X)) + 10) = Val(Bring_Together(X)) Then MCL(20) = 1
                    End If
                    If Val(Bring_Together(X)) > 11 Then
                        If Math.Abs(Val(Bring_Together(X)) - 10) = Val(Bring_Together(X)) Then MCL(21) = 1
                    End If
                Next X
                ' End The Filter Rules

                Save1(1) = If(MCL(1) = 1, True, False)
                ' Save1 marks each rule as passed. Rules 1, 16, 18 and 19 pass when hit and every
                ' other rule passes when not hit. Flags this code never sets, such as 12 and 17,
                ' stay 0 and so always pass.
                Save1(2) = If(MCL(2) = 0, True, False)
                Save1(3) = If(MCL(3) = 0, True, False)
                Save1(4) = If(MCL(4) = 0, True, False)
                Save1(5) = If(MCL(5) = 0, True, False)
                Save1(6) = If(MCL(6) = 0, True, False)
                Save1(7) = If(MCL(7) = 0, True, False)
                Save1(8) = If(MCL(8) = 0, True, False)
                Save1(9) = If(MCL(9) = 0, True, False)
                Save1(10) = If(MCL(10) = 0, True, False)
                Save1(11) = If(MCL(11) = 0, True, False)
                Save1(12) = If(MCL(12) = 0, True, False)
                Save1(13) = If(MCL(13) = 0, True, False)
                Save1(14) = If(MCL(14) = 0, True, False)
                Save1(15) = If(MCL(15) = 0, True, False)
                Save1(16) = If(MCL(16) = 1, True, False)
                Save1(17) = If(MCL(17) = 0, True, False)
                Save1(18) = If(MCL(18) = 1, True, False)
                Save1(19) = If(MCL(19) = 1, True, False)
                Save1(20) = If(MCL(20) = 0, True, False)
                Save1(21) = If(MCL(21) = 0, True, False)
                Save1(22) = If(MCL(22) = 0, True, False)
                Save1(23) = If(MCL(23) = 0, True, False)
                Save1(24) = If(MCL(24) = 0, True, False)
                Save1(25) = If(MCL(25) = 0, True, False)
                Save1(26) = If(MCL(26) = 0, True, False)
                Save1(27) = If(MCL(27) = 0, True, False)
                Save1(28) = If(MCL(28) = 0, True, False)
                Save1(29) = If(MCL(29) = 0, True, False)
                Save1(30) = If(MCL(30) = 0, True, False)
                Save1(31) = If(MCL(31) = 0, True, False)
                Save1(32) = If(MCL(32) = 0, True, False)
                ' Adds the count of passed rules, 0 to 32, to Skip_Total, which is reset to 0
                ' after each line. If no rule is hit, 28 rules pass, since only the four
                ' hit-to-pass rules fail.
                For X = 1 To 32
                    If Save1(X) = True Then Skip_Total = Skip_Total + 1
                Next X
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim FileW As String = My.Application.Info.DirectoryPath & "/Database/Answers/Filter10.txt"
                    ' Each line's score is appended to the Answers file as its own row.
                    Dim WRF As New StreamWriter(FileW, True)
                    WRF.Write(CStr(Skip_Total) & " " & vbNewLine)
                    WRF.Close()
                End If
                FilterN(10) = X
                If Test_Mode Then
                    ' For each failed rule, test mode logs the score and the rule's index to the
                    ' Failed file. It then logs the score with the first five numbers to the main
                    ' test log.
                    For X = 1 To 32
                        If Save1(X) = False Then
                            Dim FilterF As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter10.txt"
                            Dim WRF As New StreamWriter(FilterF, True)
                            WRF.Write(CStr(Skip_Total) & " " & X & vbNewLine)
                            WRF.Close()
                        End If
                    Next X
                    Dim FilterW As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter10.txt"
                    Dim WRFF As New StreamWriter(FilterW, True)
                    WRFF.Write(CStr(Skip_Total) & "   " & Bring_Together(1) & " " & Bring_Together(2) & " " & Bring_Together(3) & " " & Bring_Together(4) & " " & Bring_Together(5) & vbNewLine)
                    WRFF.Close()
                    My.Application.DoEvents()
                End If
                ' With AutoSetA off and Smart List on, each score is shown in a message box;
                ' otherwise it is stored in SATM(10) and ASAF is set.
                If AutoSetA <> True Then
                    If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                        MsgBox(Skip_Total)
                    Else
                        SATM(10) = CStr(Skip_Total)
                        ASAF = True
                    End If
                Else
                    SATM(10) = CStr(Skip_Total)
                    ASAF = True
                End If
                ' A line is kept only if its score lies within sAF10 to sAF10b inclusive, so with
                ' bounds 20 and 24 a score of 28 is rejected. Both bounds go through CInt, which
                ' throws on non-numeric text. Kept lines are stored in ResultsArray and counted in
                ' Ft; each rejected line increments Fnm and takes one off lblDT.
                If Skip_Total >= CInt(SetAnswers.sAF10.Text) Then
                    If Skip_Total <= CInt(SetAnswers.sAF10b.Text) Then
                        Next_File = True
                        frmSYDEDEX.lblMatch.Text = "Match"
                        ResultsSave = ResultsSave + 1
                        ResultsArray(ResultsSave) = $"{Bring_Together(1)} {Bring_Together(2)} {Bring_Together(3)} {Bring_Together(4)} {Bring_Together(5)} {Bring_Together(6)}"
                        With frmSYDEDEX : .Ft = .Ft + 1 : .lblFT.Text = CStr(.Ft) : End With
                    Else
                        Fnm = Fnm + 1
                        With frmSYDEDEX
                            .lblMatch.Text = "No Match"
                            .lblFNM.Text = CStr(Fnm)
                            .lblDT.Text = CStr(Val(frmSYDEDEX.lblDT.Text) - 1)
                        End With
                    End If
                Else
                    Fnm = Fnm + 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = CStr(Fnm)
                        .lblDT.Text = CStr(Val(frmSYDEDEX.lblDT.Text) - 1)
                    End With
                End If
                ' Only indices 1 to 32 are cleared, which covers every rule flag and Save1 entry
                ' read above.
                Skip_Total = 0
                Skip_Total_TM = 0
                For X = 1 To 32
                    Save1(X) = Nothing
                    MCL(X) = 0
                Next X
                ' The progress bar follows r on every line. The shown numbers, the remaining time
                ' and DoEvents are refreshed only once SavePlace reaches 60.
                SavePlace = SavePlace + 1
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = r
                End With
                If SavePlace >= 60 Then
                    My.Application.DoEvents()
                    With frmSYDEDEX
                        .lblB1.Text = Bring_Together(1)
                        .lblB2.Text = Bring_Together(2)
                        .lblB3.Text = Bring_Together(3)
                        .lblB4.Text = Bring_Together(4)
                        .lblB5.Text = Bring_Together(5)
                        .lblB6.Text = Bring_Together(6)
                    End With
                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If
            End While
        End Using
        ' Kept lines are appended to the output file only when neither Smart List nor test mode is
        ' checked. Each slot is cleared once written.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
                frmSYDEDEX.Label5.Text = "Saving Results..."
                Dim CFW As New StreamWriter(mdlPublic.Path & FilterFileSave, True)
                For X = 1 To ResultsSave
                    CFW.WriteLine(ResultsArray(X))
                    With frmSYDEDEX.PBarMain
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = X
                    End With
                    ResultsArray(X) = Nothing
                    My.Application.DoEvents()
                Next X
                CFW.Close()
            End If
        End If
        ' With no match the same filter number is kept for the next run, which reads this run's
        ' input again, so lblDT goes back to that input's line count.
        If Next_File Then FilterNumber = FilterNumber + 1 Else frmSYDEDEX.lblDT.Text = CStr(FileLength)
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        TotalDAArray = Nothing
        ResultsArray = Nothing
        My.Application.DoEvents()
        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Ends by invoking the start button's handler directly, with no sender, so the next
            ' run follows this one.
            .CmdStartm_Click_1(Nothing, System.EventArgs.Empty)
        End With
    End Sub
End Class
End Namespace
