Imports System.IO

Namespace Filters
''' <summary>
''' Filter stage 21 (Divide / Remainder). All its work runs in the constructor. Each of the line's
''' six numbers is divided, larger by smaller, with each of the 18 numbers of the last three draws.
''' The quotient, the remainder and their sum give 324 checks, and a check passes when its result
''' is not one of the line's five white balls. Lines whose score lies within sAF21 to sAF21b are
''' kept for the next stage.
''' </summary>
Public Class Filter21

    Sub New()
        ' Smart-list and check-answer runs replace the input file and force stage 1.
        FilterFile = GetFilterFileName(FilterFile)
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt" : FilterNumber = 1
        End If
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt" : FilterNumber = 1
        End If

        Dim LineNum As Integer = 0, k As Integer = 0
        Dim Ball(6) As Integer, History(18) As Integer, Res(3) As Integer

        TestModeiCount = 1 : TestModeiCount_T = 1 : Start_Total = 0 : SALoad = True
        My.Application.DoEvents()

        ' Stage 1 counts the lines of the input file. Later stages read the previous stage's
        ' output and take their count from lblDT.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..." : My.Application.DoEvents()
            DbCount(FilterFile) : FileLength = CountTotal : frmSYDEDEX.lblDT.Text = FileLength
        End If
        If FilterNumber > 1 Then FilterFile = "lotto_filter" & FilterNumber - 1 & ".txt" : FileLength = CInt(frmSYDEDEX.lblDT.Text)
        If FilterNumber < 1 Then FilterNumber = 1
        My.Application.DoEvents() : Next_File = False

        FilterFileSave = "lotto_filter" & FilterNumber & ".txt"
        FileDel = My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFileSave
        '-------Delete Files-------
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Test_Mode = False Then
                If File.Exists(FileDel) = True Then File.Delete(FileDel)
            End If
        End If
        ' Test and answer logs are appended once per line, so they are cleared at the start of
        ' each run.
        If Test_Mode = True Then FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter21.txt" : If File.Exists(FileDel) = True Then File.Delete(FileDel)
        If Test_Mode = True Then FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter21.txt" : If File.Exists(FileDel) = True Then File.Delete(FileDel)
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter21.txt" : If File.Exists(FileDel) = True Then File.Delete(FileDel)
        '-------Start SubRoutine----------
        frmSYDEDEX.lblFilterName.Text = "(Divide / Remainder)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        Dim RL1(FileLength) As String, ResultsArray(FileLength) As String
        If Test_Mode = True Then FilterFile = "Smart_List--(Test).txt"

        Using sr1 As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
        While sr1.Peek() >= 0
            If Test_Mode = True Then
                TestModeiCount += 1 : TestModeiCount_T += 1
                Dim L15 As New Last15() : L15.Last15WithSingles()
                Dim L15_2 As New Last15SecondPass() : L15_2.Last15WithSingles_Second_Pass()
            End If
            ' Each line is fixed width: two-digit numbers at columns 1, 4, 7, 10, 13 and 16, the
            ' sixth being the Megaball.
            LineNum += 1 : RL1(LineNum) = sr1.ReadLine()
            Dim sM(7) As String
            For i As Integer = 1 To 6
                sM(i) = Mid$(RL1(LineNum), 3 * i - 2, 2) : Ball(i) = CInt(Val(sM(i)))
            Next
            ' The 18 numbers of the last three draws: 15 white balls, then the three Megaballs.
            ' A blank entry reads as 0.
            For j As Integer = 1 To 15
                History(j) = CInt(Val(BothLastA(j)))
            Next
            For j As Integer = 1 To 3
                History(15 + j) = CInt(Val(BothLast_PBA(j)))
            Next
            ' Check k = 54 * (i - 1) + 3 * (j - 1) + r, for line number i, history number j and
            ' result r (1 quotient, 2 remainder, 3 their sum). Example: 40 with 07 gives 5, 5
            ' and 10. A history number of 0 passes all three of its checks.
            k = 0
            For i As Integer = 1 To 6
                For j As Integer = 1 To 18
                    If History(j) <> 0 Then
                        Dim Big As Integer = Math.Max(Ball(i), History(j)), Small As Integer = Math.Min(Ball(i), History(j))
                        Res(1) = Big \ Small : Res(2) = Big Mod Small : Res(3) = Res(1) + Res(2)
                    End If
                    For r As Integer = 1 To 3
                        k += 1 : Save1(k) = True
                        If History(j) <> 0 Then
                            For w As Integer = 1 To 5
                                If Res(r) = Ball(w) Then Save1(k) = False
                            Next
                        End If
                    Next
                Next
            Next
            ' Skip_Total is the number of passed checks, from 0 to 324.
            For x = 1 To 324
                If Save1(x) = True Then Skip_Total += 1
            Next
            If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                Dim swCA As New StreamWriter(My.Application.Info.DirectoryPath & "/Database/Answers/Filter21.txt", True)
                swCA.Write(Skip_Total & " " & vbCrLf) : swCA.Close()
            End If
            FilterN(21) = x
            'Create Test File
            If Test_Mode = True Then
                For x = 1 To 324
                    If Save1(x) = False Then
                        Dim swF As New StreamWriter(My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter21.txt", True)
                        swF.Write(Skip_Total & " " & x & vbCrLf) : swF.Close()
                    End If
                Next
                ' Three spaces after the score keep the first three characters, which the test-mode
                ' readers take, to the score alone.
                Dim swTM As New StreamWriter(My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter21.txt", True)
                swTM.Write(Skip_Total & "   " & sM(1) & " " & sM(2) & " " & sM(3) & " " & sM(4) & " " & sM(5) & vbCrLf) : swTM.Close()
                My.Application.DoEvents()
            End If
            ' In smart-list mode without AutoSetA, the score is shown and not stored in SATM.
            If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                MsgBox(Skip_Total)
            Else
                SATM(21) = CStr(Skip_Total) : ASAF = True
            End If
            ' Both ends of the range are inclusive.
            If Skip_Total >= CInt(SetAnswers.sAF21.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF21b.Text) Then
                Next_File = True : frmSYDEDEX.lblMatch.Text = "Match" : ResultsSave += 1
                ResultsArray(ResultsSave) = sM(1) & " " & sM(2) & " " & sM(3) & " " & sM(4) & " " & sM(5) & " " & sM(6)
                With frmSYDEDEX : .Ft += 1 : .lblFT.Text = .Ft : End With
            Else
                ' Each rejected line lowers lblDT, which becomes FileLength for the next stage.
                Fnm += 1 : With frmSYDEDEX : .lblMatch.Text = "No Match" : .lblFNM.Text = Fnm : .lblDT.Text = Val(.lblDT.Text) - 1 : End With
            End If
            Skip_Total = 0 : Skip_Total_TM = 0
            SavePlace += 1
            With frmSYDEDEX.PBarMain
                .Maximum = FileLength
                .Minimum = 0
                .Value = LineNum
            End With
            ' The labels are refreshed only every 60 lines, to limit DoEvents overhead.
            If SavePlace >= 60 Then
                My.Application.DoEvents()
                With frmSYDEDEX
                    .lblB1.Text = sM(1)
                    .lblB2.Text = sM(2)
                    .lblB3.Text = sM(3)
                    .lblB4.Text = sM(4)
                    .lblB5.Text = sM(5)
                    .lblB6.Text = sM(6)
                End With
                SavePlace = 0
                frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
            End If
        End While
        End Using
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)" : frmSYDEDEX.Label5.Text = "Saving Results..."
                ' The file is appended to, so it relies on the delete above to start empty.
                Dim sw As New StreamWriter(Path & FilterFileSave, True)
                For x = 1 To ResultsSave
                    sw.WriteLine(ResultsArray(x))
                    With frmSYDEDEX.PBarMain : .Maximum = ResultsSave : .Minimum = 0 : .Value = x : End With
                    ResultsArray(x) = Nothing : My.Application.DoEvents()
                Next
                sw.Close()
            End If
        End If
        ' The stage number advances only if at least one line matched. Otherwise the next stage
        ' reads this stage's input again, so lblDT goes back to that input's line count.
        If Next_File = True Then FilterNumber += 1 Else frmSYDEDEX.lblDT.Text = FileLength
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)" : frmSYDEDEX.Label5.Text = "Cleaning..." : Erase RL1 : Erase ResultsArray : My.Application.DoEvents()
        With frmSYDEDEX
            ' Calling the start handler chains the run into the next filter.
            .lblFilterName.Text = "Finished..." : .Label5.Text = "Finished..." : .lblMatch.Text = "..." : .picWait.Visible = False : .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With
    End Sub
End Class
End Namespace
