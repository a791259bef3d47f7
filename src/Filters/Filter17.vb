' Runs one stage of a chain of line filters over a text list of five-number lines. Each line is
' scored against five checks: how many numbers fall in 1–20, 21–40 and 41–69, the spread from
' first to last, and the split around 30. The constructor does all the work: it picks the input
' file from the form's check boxes and the shared FilterNumber, scans it line by line, keeps lines
' whose score lies within the bounds typed on SetAnswers, and writes them to lotto_filterN.txt.
' Shared state such as FilterNumber, ResultsSave and the form's lblDT label carries the kept-line
' count into the next stage, and the closing call to the form's start handler moves the run on.
Imports System.IO

Namespace Filters
Public Class Filter17
Sub New()
        FilterFile = GetFilterFileName(FilterFile)
        ' The Smart List box forces the test list as stage 1; the CA check comes after it, so when
        ' both boxes are ticked lotto_filter30.txt wins.
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt" : FilterNumber = 1
        End If
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt" : FilterNumber = 1
        End If

        Dim Count1To20 As Integer = 0, Count21To40 As Integer = 0, Count41To69 As Integer = 0, Under30 As Integer = 0
        Dim a As Integer, From30 As Integer = 0, Spread As Integer = 0, SpreadOk As Integer = 0, SplitOk As Boolean = False

        TestModeiCount = 1 : TestModeiCount_T = 1 : Start_Total = 0 : SALoad = True

        ' Only the first stage counts its input lines itself. Later stages read the previous
        ' stage's output, for example stage 3 reads lotto_filter2.txt, and take its length from
        ' lblDT, which the previous stage lowered by one for each rejected line.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..." : My.Application.DoEvents()
            DbCount(FilterFile) : FileLength = CountTotal : frmSYDEDEX.lblDT.Text = FileLength
        End If
        If FilterNumber > 1 Then FilterFile = "lotto_filter" & FilterNumber - 1 & ".txt" : FileLength = CInt(frmSYDEDEX.lblDT.Text)
        If FilterNumber < 1 Then FilterNumber = 1
        My.Application.DoEvents() : Next_File = False

        ' Each stage writes to lotto_filterN.txt for its own number. The write at the end opens
        ' its file in append mode, so an old copy is deleted first, except in Smart List or test
        ' runs.
        FilterFileSave = "lotto_filter" & FilterNumber & ".txt"
        FileDel = My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFileSave
        '-------Delete Files-------
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Test_Mode = False Then
                If IO.File.Exists(FileDel) = True Then IO.File.Delete(FileDel)
            End If
        End If
        ' The test-mode report files are appended to once per line, so they are cleared before
        ' each run.
        If Test_Mode = True Then FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter17.txt" : If File.Exists(FileDel) = True Then File.Delete(FileDel)
        If Test_Mode = True Then FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter17.txt" : If File.Exists(FileDel) = True Then File.Delete(FileDel)
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter17.txt" : If File.Exists(FileDel) = True Then File.Delete(FileDel)
        '-------Start SubRoutine----------
        'Save Name
        frmSYDEDEX.lblFilterName.Text = "(High Low)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        'Read Database Line
        Dim RL1(FileLength) As String, ResultsArray(FileLength) As String
        frmSYDEDEX.Label5.Text = "Running Filter..." : a = 0
        ' Test mode scans the test list instead of the chosen input, while FileLength still comes
        ' from the count taken above.
        If Test_Mode = True Then FilterFile = "Smart_List--(Test).txt"

        Using sr1 As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
        While sr1.Peek() >= 0
            If Test_Mode = True Then
                TestModeiCount += 1 : TestModeiCount_T += 1
                ' In test mode both Last15 passes run once for every line read, after the test
                ' counters are raised.
                Dim L15 As New Last15() : L15.Last15WithSingles()
                Dim L15_2 As New Last15SecondPass() : L15_2.Last15WithSingles_Second_Pass()

            End If
            ' Each line is fixed width, with six two-digit fields starting at columns 1, 4, 7, 10,
            ' 13 and 16, e.g. "05 12 23 34 45 10". Only the first five feed the checks; sM(6) is
            ' only carried into the saved line and the display.
            a = a + 1 : RL1(a) = sr1.ReadLine() : Dim sM(7) As String : sM(6) = Mid$(RL1(a), 16, 2) : sM(5) = Mid$(RL1(a), 13, 2) : sM(4) = Mid$(RL1(a), 10, 2) : sM(3) = Mid$(RL1(a), 7, 2) : sM(2) = Mid$(RL1(a), 4, 2) : sM(1) = Mid$(RL1(a), 1, 2)
            ' x is not declared in this method, so this loop counter is shared with other code.
            ' Values above 69 fall into none of the three ranges.
            x = 1
            Do
                If Val(sM(x)) <= 20 Then
                    Count1To20 += 1
                End If
                If Val(sM(x)) >= 21 And Val(sM(x)) <= 40 Then
                    Count21To40 += 1
                End If
                If Val(sM(x)) >= 41 And Val(sM(x)) <= 69 Then
                    Count41To69 += 1
                End If
                x += 1
            Loop Until x = 5 + 1
            ' The low/high split at 30 counts each of the five numbers exactly once, so
            ' Under30 + From30 = 5.
            If Val(sM(1)) < 30 Then Under30 += 1 Else From30 += 1
            If Val(sM(2)) < 30 Then Under30 += 1 Else From30 += 1
            If Val(sM(3)) < 30 Then Under30 += 1 Else From30 += 1
            If Val(sM(4)) < 30 Then Under30 += 1 Else From30 += 1
            If Val(sM(5)) < 30 Then Under30 += 1 Else From30 += 1
            ' Because Under30 + From30 is 5 on every line, each line lands in one of these six
            ' branches.
            If Under30 = 3 And From30 = 2 Then
                SplitOk = True
            ElseIf Under30 = 2 And From30 = 3 Then
                SplitOk = True
            ElseIf Under30 = 1 And From30 = 4 Then
                SplitOk = True
            ElseIf Under30 = 4 And From30 = 1 Then
                SplitOk = True
            ElseIf Under30 = 0 And From30 = 5 Then
                SplitOk = True
            ElseIf Under30 = 5 And From30 = 0 Then
                SplitOk = True
            End If
            ' The spread is last minus first, e.g. 05 ... 40 gives 35, which lies in 19..68 and
            ' sets SpreadOk.
            Spread = CInt(Val(sM(5)) - Val(sM(1)))
            If Spread >= 19 Then
                If Spread <= 68 Then
                    SpreadOk = 1
                End If
            End If
            ' Each check becomes a Boolean, and the score counts how many pass, from 0 to 5. For
            ' example, 01 02 03 04 50 has four numbers up to 20, so check 1 fails. Its spread of
            ' 49 and its 4/1 split both pass, and the three range counts other than the first are
            ' within 3, giving a score of 4.
            Save1(1) = Count1To20 <= 3
            Save1(2) = Count21To40 <= 3
            Save1(3) = Count41To69 <= 3
            Save1(4) = SpreadOk = 1
            Save1(5) = SplitOk
            x = 1
            Do
                If Save1(x) = True Then Skip_Total += 1
                x += 1
            Loop Until x = 5 + 1
            ' When the CA box is ticked, each line's score is appended to the answers file, one
            ' score per line.
            If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                Dim strCA, n17 As String : strCA = My.Application.Info.DirectoryPath & "/Database/Answers/Filter17.txt"
                n17 = Skip_Total & " " & vbCrLf
                Dim sr As New System.IO.StreamWriter(strCA, True) : sr.Write(n17) : sr.Close()
            End If
            ' x is 6 here, the value left by the loop above.
            FilterN(17) = x
            'Create Test File 
            If Test_Mode = True Then
                ' Each failed check is logged as the score followed by the check number, such as
                ' "4 1" for the example above. The score and the five numbers then go to the
                ' test-mode list.
                x = 1
                Do
                    If Save1(x) <> True Then Dim Fail, Fn17 As String : Fail = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter17.txt" : Fn17 = Skip_Total & " " & x & vbCrLf : Dim srf17 As New System.IO.StreamWriter(Fail, True) : srf17.Write(Fn17) : srf17.Close()
                    x += 1
                Loop Until x = 5 + 1
                Dim strTF, n17 As String : strTF = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter17.txt"

                n17 = Skip_Total & "   " & sM(1) & " " & sM(2) & " " & sM(3) & " " & sM(4) & " " & sM(5) & vbCrLf
                Dim sr As New System.IO.StreamWriter(strTF, True) : sr.Write(n17) : sr.Close()
                My.Application.DoEvents()
            End If
            ' Outside auto-setting, a Smart List run shows each score in a message box and jumps
            ' past the store into SATM. In that case the score is only displayed.
            If AutoSetA = False Then
                If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total) : GoTo SLSkip17
                End If
            End If
            SATM(17) = CStr(Skip_Total) : ASAF = True
SLSkip17:
            'Save Result Answer Variance
            If Skip_Total >= CInt(SetAnswers.sAF17.Text) Then
                If Skip_Total <= CInt(SetAnswers.sAF17b.Text) Then
                    Next_File = True : frmSYDEDEX.lblMatch.Text = "Match" : ResultsSave += 1 : ResultsArray(ResultsSave) = sM(1) & " " & sM(2) & " " & sM(3) & " " & sM(4) & " " & sM(5) & " " & sM(6) : With frmSYDEDEX : .Ft += 1 : .lblFT.Text = .Ft : End With
                Else
                    Fnm += 1 : With frmSYDEDEX : .lblMatch.Text = "No Match" : .lblFNM.Text = Fnm : .lblDT.Text = Val(.lblDT.Text) - 1 : End With
                End If
            Else
                Fnm += 1 : With frmSYDEDEX : .lblMatch.Text = "No Match" : .lblFNM.Text = Fnm : .lblDT.Text = Val(.lblDT.Text) - 1 : End With
            End If
            ' The per-line counters and flags are reset here, because otherwise they would add up
            ' across lines and inflate later scores.
            x = 1
            Do
                Save1(x) = False
                x += 1
            Loop Until x = 5 + 1
            Under30 = 0
            From30 = 0
            Count1To20 = 0
            Count21To40 = 0
            Count41To69 = 0
            SplitOk = False
            Skip_Total = 0
            Skip_Total_TM = 0
            SpreadOk = 0
            SavePlace += 1
            With frmSYDEDEX.PBarMain
                .Maximum = FileLength
                .Minimum = 0
                .Value = a
            End With
            ' Every 60 lines, rather than on every line, the UI is pumped and the current numbers
            ' and remaining time are shown.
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
        ' Kept lines are written only outside Smart List and test runs, and each array slot is
        ' cleared as soon as it is written.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)" : frmSYDEDEX.Label5.Text = "Saving Results..."
                Dim sr As New System.IO.StreamWriter(Path & FilterFileSave, True) : Dim rs As Integer = ResultsSave : x = 1 : Do While x <= rs : sr.WriteLine(ResultsArray(x)) : With frmSYDEDEX.PBarMain : .Maximum = ResultsSave : .Minimum = 0 : .Value = x : End With : ResultsArray(x) = Nothing : My.Application.DoEvents() : x += 1 : Loop : sr.Close()
            End If
        End If
        ' The stage number advances only if at least one line matched. Otherwise the next stage
        ' reads this stage's input again, so lblDT goes back to that input's line count.
        If Next_File = True Then FilterNumber += 1 Else frmSYDEDEX.lblDT.Text = FileLength
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)" : frmSYDEDEX.Label5.Text = "Cleaning..." : Erase RL1 : Erase ResultsArray : My.Application.DoEvents()
        With frmSYDEDEX
            ' Calling the form's start handler directly hands control back to the form once this
            ' stage ends.
            .lblFilterName.Text = "Finished..." : .Label5.Text = "Finished..." : .lblMatch.Text = "..." : .picWait.Visible = False : .CmdStartm_Click_1(Nothing, EventArgs.Empty)

        End With
    End Sub
End Class
End Namespace
