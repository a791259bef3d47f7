Imports System.IO
Imports EvriDor.MdlSecsHhmmss

Namespace Filters
    ''' <summary>
    ''' Scores each combination of the current stage against patterns in past drawings, then saves
    ''' the combinations whose score is in range as the next stage.
    ''' </summary>
    Public Class Filter11


        ''' <summary>
        ''' The whole run happens in the constructor. Creating an instance reads both files, scores
        ''' each line, saves the results, and then starts the next run through CmdStartm_Click_1.
        ''' </summary>
        Public Sub New()
            ' GetFilterFileName gives the starting input name. The Smart List and answer-check
            ' branches, the later-stage branch and test mode can each replace it before the
            ' combination file is opened. Without those, it is used as is at stage 1.
            FilterFile = GetFilterFileName(FilterFile)

            ' Smart List and answer check both force stage 1 with their own input file. When both
            ' boxes are checked, answer check wins because it is tested second.
            If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                FilterFile = "Smart_List_Test.txt"
                FilterNumber = 1
            End If


            If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                FilterFile = "lotto_filter30.txt"
                FilterNumber = 1
            End If

            ' Both counters restart at 1 for each run. In test mode they are raised before the
            ' first pair of Last15 passes, so the first drawing line is handled with a value of 2.
            TestModeiCount = 1
            TestModeiCount_T = 1

            Start_Total = 0
            SALoad = True

            ' DoEvents lets the form repaint and handle queued messages before the long file work.
            ' It is called again throughout both loops so the window keeps responding during the
            ' run.
            My.Application.DoEvents()

            ' Stage 1 counts the lines in the input file so it can size the arrays and set the
            ' remaining-count label.
            If FilterNumber <= 1 Then
                frmSYDEDEX.Label5.Text = "Loading Database..."
                My.Application.DoEvents()
                ' DbCount is called before FileLength is read, because FileLength is taken from
                ' CountTotal, whatever that call leaves there. FileLength later sizes both
                ' combination arrays and bounds the progress bar, so it has to match the file the
                ' second loop reads.
                DbCount(FilterFile)
                FileLength = CountTotal
                frmSYDEDEX.lblDT.Text = CStr(FileLength)
            End If

            If FilterNumber > 1 Then
                ' For a later stage, the input is the previous stage's output. For example,
                ' FilterNumber 4 reads lotto_filter3.txt and saves to lotto_filter4.txt.
                FilterFile = "lotto_filter" & CStr(FilterNumber - 1) & ".txt"
                ' For a later stage the count comes from lblDT, which the previous stage lowered
                ' by one for each rejected line. For example, 1000 input lines with 300 rejected
                ' leave 700, the size of the file this stage reads. CInt throws
                ' InvalidCastException if the label does not hold a number.
                FileLength = CInt(frmSYDEDEX.lblDT.Text)
            End If
            ' The clamp runs after the input name has been chosen, so it only affects the output
            ' name built next. A negative FilterNumber saves to lotto_filter0.txt.
            If FilterNumber < 0 Then FilterNumber = 0
            My.Application.DoEvents()
            Next_File = False

            ' The output name follows the stage number, so stage 1 writes lotto_filter1.txt. After
            ' FilterNumber is raised at the end of the run, the next run reads that file as its
            ' input.
            FilterFileSave = "lotto_filter" & CStr(FilterNumber) & ".txt"

            FileDel = My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFileSave
            ' Results are written in append mode, so an old output file must be removed first or
            ' its lines would mix with this run's. The delete is skipped in Smart List mode and
            ' when Test_Mode is set.
            If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
                If Not Test_Mode Then If File.Exists(FileDel) Then File.Delete(FileDel)
            End If

            ' The test logs and the answer log are appended once per combination. They are cleared
            ' here so that each run starts them empty.
            If Test_Mode Then
                FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter11" & ".txt"
                If File.Exists(FileDel) Then File.Delete(FileDel)
            End If
            If Test_Mode Then
                FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter11" & ".txt"
                If File.Exists(FileDel) Then File.Delete(FileDel)
            End If
            If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter11" & ".txt"
                If File.Exists(FileDel) Then File.Delete(FileDel)
            End If

            ' These per-combination counters are raised inside the scoring loops for each input
            ' line and cleared once that line has been scored. The ResultsB values take part only
            ' in the Save1 range tests and the test-mode failure log.
            Dim Sp4Total As Integer = 0
            Dim FpTotal As Integer = 0
            Dim Sp5Total As Integer = 0
            Dim Ep5Total As Integer = 0
            Dim Pep5Total As Integer = 0
            Dim Sp3(5), Sp4(5), Sp5(5), Mp3(5), Mp4(5), Mp5(5), Ep3(5), Ep4(5), Ep5(5), Pp3(5), Pep5(5), Pep4(5), Pep3(5), Pp4(5), Pp5(5) As Integer
            Dim ResultsB2 As Integer = 0
            Dim ResultsBD As Integer = 0
            Dim ResultsBD1 As Integer = 0
            Dim ResultsB As Integer = 0
            Dim ResultsB3 As Integer = 0
            frmSYDEDEX.lblFilterName.Text = "(First Filter)"
            frmSYDEDEX.Label5.Text = "Calculating Previous Values..."
            frmSYDEDEX.Label7.Text = "Calculating Combinations:"

            frmSYDEDEX.lblFilterName.Text = "(First Filter)"
            ' Tst is a String array, so each sum or difference is stored as text and read back
            ' through Val in the range check. Only slots 0 to 29 are filled. For example,
            ' BothLastA(1)="05" and BothLastA(7)="12" give Tst(0)="17" and Tst(15)="-7", and the
            ' range check then turns "-7" into "0".
            Dim Tst(31) As String
            ' Tst(0) to Tst(14) are pairwise sums and Tst(15) to Tst(29) are pairwise differences.
            ' Each pair is taken from positions six apart in BothLastA, for example 1 with 7 or 7
            ' with 13.
            Tst(0) = Math.Abs(Val(BothLastA(1))) + Val(BothLastA(7))
            Tst(1) = Math.Abs(Val(BothLastA(1))) + Val(BothLastA(13))
            Tst(2) = Math.Abs(Val(BothLastA(7))) + Val(BothLastA(13))
            Tst(3) = Math.Abs(Val(BothLastA(2))) + Val(BothLastA(8))
            Tst(4) = Math.Abs(Val(BothLastA(2))) + Val(BothLastA(14))
            Tst(5) = Math.Abs(Val(BothLastA(8))) + Val(BothLastA(14))
            Tst(6) = Math.Abs(Val(BothLastA(9))) + Val(BothLastA(15))
            Tst(7) = Math.Abs(Val(BothLastA(3))) + Val(BothLastA(9))
            Tst(8) = Math.Abs(Val(BothLastA(9))) + Val(BothLastA(15))
            Tst(9) = Math.Abs(Val(BothLastA(4))) + Val(BothLastA(10))
            Tst(10) = Math.Abs(Val(BothLastA(4))) + Val(BothLastA(16))
            Tst(11) = Math.Abs(Val(BothLastA(10))) + Val(BothLastA(16))
            Tst(12) = Math.Abs(Val(BothLastA(5))) + Val(BothLastA(11))
            Tst(13) = Math.Abs(Val(BothLastA(5))) + Val(BothLastA(17))
            Tst(14) = Math.Abs(Val(BothLastA(11))) + Val(BothLastA(17))

            Tst(15) = Math.Abs(Val(BothLastA(1))) - Val(BothLastA(7))
            Tst(16) = Math.Abs(Val(BothLastA(1))) - Val(BothLastA(13))
            Tst(17) = Math.Abs(Val(BothLastA(7))) - Val(BothLastA(13))
            Tst(18) = Math.Abs(Val(BothLastA(2))) - Val(BothLastA(8))
            Tst(19) = Math.Abs(Val(BothLastA(2))) - Val(BothLastA(14))
            Tst(20) = Math.Abs(Val(BothLastA(8))) - Val(BothLastA(14))
            Tst(21) = Math.Abs(Val(BothLastA(9))) - Val(BothLastA(15))
            Tst(22) = Math.Abs(Val(BothLastA(3))) - Val(BothLastA(9))
            Tst(23) = Math.Abs(Val(BothLastA(9))) - Val(BothLastA(15))
            Tst(24) = Math.Abs(Val(BothLastA(4))) - Val(BothLastA(10))
            Tst(25) = Math.Abs(Val(BothLastA(4))) - Val(BothLastA(16))
            Tst(26) = Math.Abs(Val(BothLastA(10))) - Val(BothLastA(16))
            Tst(27) = Math.Abs(Val(BothLastA(5))) - Val(BothLastA(11))
            Tst(28) = Math.Abs(Val(BothLastA(5))) - Val(BothLastA(17))
            Tst(29) = Math.Abs(Val(BothLastA(11))) - Val(BothLastA(17))


            For x = 0 To 29
                ' A Tst value is kept only when it lies in 1 to 26; any other value, including
                ' zero and negatives, becomes "0".
                If Not Val(Tst(x)) > 0 OrElse Not Val(Tst(x)) <= 26 Then Tst(x) = "0"
            Next

            ' Each drawing line's counts go into slot i of these arrays, with i starting at 1. The
            ' highest index is 1001, so a drawing file longer than 1001 lines throws
            ' IndexOutOfRangeException. The Integer arrays start at zero, so each line's += counts
            ' begin from nothing.
            Dim Pe(1001) As Integer
            Dim Fp(1001) As Integer
            Dim Gt(1001) As Integer
            Dim Fn(1001) As Integer
            Dim Lm(1001) As Integer
            Dim Fn5A(1001) As String
            Dim Fn5B(1001) As String
            Dim ResultsA1 As Integer = 0
            Dim ResultsA2 As Integer = 0
            Dim Cht(1001) As String
            Dim ResultsB1 As Integer = 0
            Dim GtA2 As Integer = 0
            Dim AllZA(1001) As String
            ' i counts drawing lines from 1, and slot 0 of each array stays unused. The same
            ' variable is reset and reused as the combination line counter in the second loop.
            i = 0
            ' Test mode swaps the combination file only after the output name and the deletions
            ' are settled. It changes which file the second loop reads, but not where results go.
            If Test_Mode Then FilterFile = "Smart_List--(Test).txt"
            ' The Using block closes the drawing file even if a line throws while it is scored.
            ' Every drawing line is scored before any combination is read, because the combination
            ' tests compare against the filled Cht, Gt, Fp, Fn and Fn5B arrays.
            Using readr As New StreamReader(My.Application.Info.DirectoryPath & "/Database/MM_Drawings_Compare.txt")

                While readr.Peek() >= 0
                    ' In test mode, both Last15 passes run for every drawing line: once before and
                    ' once after i_PreviousT and i_PreviousBT are set to the current line number.
                    If Test_Mode Then
                        TestModeiCount += 1
                        TestModeiCount_T += 1
                        Dim BL As New Last15
                        Call BL.Last15WithSingles()
                        Dim BLS As New Last15SecondPass
                        Call BLS.Last15WithSingles_Second_Pass()
                    End If
                    i += 1
                    AllZA(i) = readr.ReadLine()
                    ' Drawing lines are read by fixed columns: five two-digit numbers starting at
                    ' positions 1, 4, 7, 10 and 13. For example, "05 12 23 34 45" gives
                    ' ZV(1)="05", which Val turns into 5.
                    Dim ZV(7) As String
                    ' Mid is 1-based and returns a shorter or empty string when the line is too
                    ' short. Val of empty text gives 0, so a blank or truncated line is still
                    ' scored, with 0 in place of the missing numbers.
                    ZV(5) = Mid(AllZA(i), 13, 2)
                    ZV(4) = Mid(AllZA(i), 10, 2)
                    ZV(3) = Mid(AllZA(i), 7, 2)
                    ZV(2) = Mid(AllZA(i), 4, 2)
                    ZV(1) = Mid(AllZA(i), 1, 2)

                    If Test_Mode Then
                        ' The second pair of passes sees i_PreviousT and i_PreviousBT set to this
                        ' line's number. The first pair still sees whatever value was left from
                        ' the previous line.
                        i_PreviousT = i
                        i_PreviousBT = i
                        Dim BL1 As New Last15
                        Call BL1.Last15WithSingles()
                        Dim BLS1 As New Last15SecondPass
                        Call BLS1.Last15WithSingles_Second_Pass()
                    End If

                    frmSYDEDEX.lblFilterName.Text = "(First Filter)"
                    ' Fn5B starts as the text "10" so the capped Fn5A has something to be compared
                    ' with. The block below then replaces it with the distance from ZV(1) to 10.
                    Fn5B(i) = "10"
                    ' Fn5A is BothLastA(1) capped at 10.
                    If Val(BothLastA(1)) > 10 Then
                        Fn5A(i) = "10"
                    Else
                        ' Fn5A is a String, so the Double returned by Val is stored as text, for
                        ' example "7". It is read back through Val in every test below and is also
                        ' joined into Cht.
                        Fn5A(i) = Val(BothLastA(1))
                    End If
                    ' Both branches produce |ZV(1) - 10|, so the result does not depend on which
                    ' way the comparison goes. For example, ZV(1)="05" gives Fn5B=5.
                    If Fn5A(i) > Fn5B(i) Then
                        Fn5B(i) = Math.Abs(Val(ZV(1)) - Val(Fn5B(i)))
                    Else
                        Fn5B(i) = Math.Abs(Val(Fn5B(i)) - Val(ZV(1)))
                    End If

                    ' Nm holds Val of the first five BothLastA entries as text, so "07" becomes
                    ' "7". Nm is the same for every drawing line; only ZV changes from line to
                    ' line.
                    Dim Nm(6) As String
                    Nm(1) = Val(BothLastA(1))
                    Nm(2) = Val(BothLastA(2))
                    Nm(3) = Val(BothLastA(3))
                    Nm(4) = Val(BothLastA(4))
                    Nm(5) = Val(BothLastA(5))

                    ' For each of the five last numbers, this counts every drawing number within 4
                    ' of it. Math.Abs folds negatives, so for Nm=1 the -3 test compares against 2.
                    ' For example, Nm=12 with drawing numbers 10 and 15 adds 2.
                    For x = 1 To 5
                        If Math.Abs(Val(Nm(x)) + 1) = Val(ZV(1)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 1) = Val(ZV(2)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 1) = Val(ZV(3)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 1) = Val(ZV(4)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 1) = Val(ZV(5)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 1) = Val(ZV(1)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 1) = Val(ZV(2)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 1) = Val(ZV(3)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 1) = Val(ZV(4)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 1) = Val(ZV(5)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 2) = Val(ZV(1)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 2) = Val(ZV(2)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 2) = Val(ZV(3)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 2) = Val(ZV(4)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 2) = Val(ZV(5)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 2) = Val(ZV(1)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 2) = Val(ZV(2)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 2) = Val(ZV(3)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 2) = Val(ZV(4)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 2) = Val(ZV(5)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 3) = Val(ZV(1)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 3) = Val(ZV(2)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 3) = Val(ZV(3)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 3) = Val(ZV(4)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 3) = Val(ZV(5)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 3) = Val(ZV(1)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 3) = Val(ZV(2)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 3) = Val(ZV(3)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 3) = Val(ZV(4)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 3) = Val(ZV(5)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 4) = Val(ZV(1)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 4) = Val(ZV(2)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 4) = Val(ZV(3)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 4) = Val(ZV(4)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) + 4) = Val(ZV(5)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 4) = Val(ZV(1)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 4) = Val(ZV(2)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 4) = Val(ZV(3)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 4) = Val(ZV(4)) Then Lm(i) += 1
                        If Math.Abs(Val(Nm(x)) - 4) = Val(ZV(5)) Then Lm(i) += 1
                        ' The exact-match tests add to the near matches above, and matches are
                        ' counted per pair, not per drawing number. For example, Nm=1 with a 2 in
                        ' the drawing adds 2: once through +1 and once through Abs(1-3).
                        If Val(Nm(x)) = Val(ZV(1)) Then Lm(i) += 1
                        If Val(Nm(x)) = Val(ZV(2)) Then Lm(i) += 1
                        If Val(Nm(x)) = Val(ZV(3)) Then Lm(i) += 1
                        If Val(Nm(x)) = Val(ZV(4)) Then Lm(i) += 1
                        If Val(Nm(x)) = Val(ZV(5)) Then Lm(i) += 1
                    Next x

                    ' Both the -x and +x tests run with x=0, so an exact match at x=0 adds 2 to
                    ' Fn.
                    For x = 0 To 10
                        ' Fn counts how often the distance |Nm(5) - Fn5A| equals a drawing number
                        ' shifted by x in either direction. For example, Nm(5)=30 and Fn5A=10 give
                        ' 20. A drawing 25 matches at x=5 through 25-5, and a drawing 15 matches
                        ' at x=5 through 15+5, each adding 1.
                        If Math.Abs(Val(Nm(5)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) + x) Then Fn(i) += 1
                    Next x
                    For x = 0 To 5
                        ' Gt uses both the difference and the sum of Nm(3) and Fn5A, with shifts
                        ' from 0 to 5. For example, Nm(3)=14 and Fn5A=6 give 8 and 20. A drawing
                        ' 10 adds 1 at x=2 through 10-2, and a drawing 18 adds 1 at x=2 through
                        ' 18+2.
                        If Math.Abs(Val(Nm(3)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) - x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) - x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) - x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) - x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) - x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) + x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) + x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) + x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) + x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) + x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) - x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) - x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) - x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) - x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) - x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) + x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) + x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) + x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) + x) Then Gt(i) += 1
                        If Math.Abs(Val(Nm(3)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) + x) Then Gt(i) += 1

                        ' Pe repeats the Gt tests with Nm(4) in place of Nm(3), over the same
                        ' shifts from 0 to 5, so Pe and Gt are built the same way.
                        If Math.Abs(Val(Nm(4)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) - x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) - x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) - x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) - x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) - x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) + x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) + x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) + x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) + x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) - Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) + x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) - x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) - x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) - x) Then Pe(i) += 1
                        If Val(Nm(4)) + Val(Fn5A(i)) = Math.Abs(Val(ZV(4)) - x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) - x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) + x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) + x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) + x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) + x) Then Pe(i) += 1
                        If Math.Abs(Val(Nm(4)) + Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) + x) Then Pe(i) += 1

                        ' These tests run inside the 0 to 5 loop but add to the same Fn as the 0
                        ' to 10 loop above, so Fn combines both. They first shift Nm(5) by 10 or
                        ' 20. For example, Nm(5)=40 and Fn5A=5 give 40-10-5=25, which a drawing 23
                        ' matches at x=2.
                        If Math.Abs(Val(Nm(5)) - 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 10 + Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 10 + Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 10 + Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 10 + Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 10 + Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 10 - Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) - 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 20 + Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 20 + Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 20 + Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 20 + Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 20 + Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) - x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(1)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(2)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(3)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(4)) + x) Then Fn(i) += 1
                        If Math.Abs(Val(Nm(5)) + 20 - Val(Fn5A(i))) = Math.Abs(Val(ZV(5)) + x) Then Fn(i) += 1
                    Next

                    ' Fp adds 1 for each drawing number that equals all three of BothLastA(7),
                    ' (13) and (19). The lines below add 1 for each drawing number that equals
                    ' both members of a pair.
                    If Val(ZV(1)) = Val(BothLastA(7)) AndAlso Val(ZV(1)) = Val(BothLastA(13)) AndAlso Val(ZV(1)) = Val(BothLastA(19)) Then Fp(i) += 1
                    If Val(ZV(2)) = Val(BothLastA(7)) AndAlso Val(ZV(2)) = Val(BothLastA(13)) AndAlso Val(ZV(2)) = Val(BothLastA(19)) Then Fp(i) += 1
                    If Val(ZV(3)) = Val(BothLastA(7)) AndAlso Val(ZV(3)) = Val(BothLastA(13)) AndAlso Val(ZV(3)) = Val(BothLastA(19)) Then Fp(i) += 1
                    If Val(ZV(4)) = Val(BothLastA(7)) AndAlso Val(ZV(4)) = Val(BothLastA(13)) AndAlso Val(ZV(4)) = Val(BothLastA(19)) Then Fp(i) += 1
                    If Val(ZV(5)) = Val(BothLastA(7)) AndAlso Val(ZV(5)) = Val(BothLastA(13)) AndAlso Val(ZV(5)) = Val(BothLastA(19)) Then Fp(i) += 1

                    If Val(ZV(1)) = Val(BothLastA(8)) AndAlso Val(ZV(1)) = Val(BothLastA(14)) Then Fp(i) += 1
                    If Val(ZV(1)) = Val(BothLastA(9)) AndAlso Val(ZV(1)) = Val(BothLastA(15)) Then Fp(i) += 1
                    If Val(ZV(1)) = Val(BothLastA(10)) AndAlso Val(ZV(1)) = Val(BothLastA(16)) Then Fp(i) += 1
                    If Val(ZV(1)) = Val(BothLastA(11)) AndAlso Val(ZV(1)) = Val(BothLastA(17)) Then Fp(i) += 1
                    If Val(ZV(2)) = Val(BothLastA(8)) AndAlso Val(ZV(2)) = Val(BothLastA(14)) Then Fp(i) += 1
                    If Val(ZV(2)) = Val(BothLastA(9)) AndAlso Val(ZV(2)) = Val(BothLastA(15)) Then Fp(i) += 1
                    If Val(ZV(2)) = Val(BothLastA(10)) AndAlso Val(ZV(2)) = Val(BothLastA(16)) Then Fp(i) += 1
                    If Val(ZV(2)) = Val(BothLastA(11)) AndAlso Val(ZV(2)) = Val(BothLastA(17)) Then Fp(i) += 1
                    If Val(ZV(3)) = Val(BothLastA(8)) AndAlso Val(ZV(3)) = Val(BothLastA(14)) Then Fp(i) += 1
                    If Val(ZV(3)) = Val(BothLastA(9)) AndAlso Val(ZV(3)) = Val(BothLastA(15)) Then Fp(i) += 1
                    If Val(ZV(3)) = Val(BothLastA(10)) AndAlso Val(ZV(3)) = Val(BothLastA(16)) Then Fp(i) += 1
                    If Val(ZV(3)) = Val(BothLastA(11)) AndAlso Val(ZV(3)) = Val(BothLastA(17)) Then Fp(i) += 1
                    If Val(ZV(4)) = Val(BothLastA(8)) AndAlso Val(ZV(4)) = Val(BothLastA(14)) Then Fp(i) += 1
                    If Val(ZV(4)) = Val(BothLastA(9)) AndAlso Val(ZV(4)) = Val(BothLastA(15)) Then Fp(i) += 1
                    If Val(ZV(4)) = Val(BothLastA(10)) AndAlso Val(ZV(4)) = Val(BothLastA(16)) Then Fp(i) += 1
                    If Val(ZV(4)) = Val(BothLastA(11)) AndAlso Val(ZV(4)) = Val(BothLastA(17)) Then Fp(i) += 1
                    If Val(ZV(5)) = Val(BothLastA(8)) AndAlso Val(ZV(5)) = Val(BothLastA(14)) Then Fp(i) += 1
                    If Val(ZV(5)) = Val(BothLastA(9)) AndAlso Val(ZV(5)) = Val(BothLastA(15)) Then Fp(i) += 1
                    If Val(ZV(5)) = Val(BothLastA(10)) AndAlso Val(ZV(5)) = Val(BothLastA(16)) Then Fp(i) += 1
                    If Val(ZV(5)) = Val(BothLastA(11)) AndAlso Val(ZV(5)) = Val(BothLastA(17)) Then Fp(i) += 1
                    ' Cht joins the five counts and both Fn5 values as text with no separator, in
                    ' the order Pe, Fp, Gt, Fn, Lm, Fn5A, Fn5B. For example, counts 2, 0, 3, 12
                    ' and 5 with "10" and "5" give "203125105".
                    Cht(i) = CStr(Pe(i)) & CStr(Fp(i)) & CStr(Gt(i)) & CStr(Fn(i)) & CStr(Lm(i)) & Fn5A(i) & Fn5B(i)
                    My.Application.DoEvents()
                End While
            End Using
            ' This label changes once every drawing line has been scored and the combination file
            ' is about to be read.
            frmSYDEDEX.Label5.Text = "Running Filter..."

            ' fileind holds each raw combination line and fileind1 the kept lines, both indexed
            ' from 1. Sized from FileLength, they hold at most FileLength lines. A longer input
            ' file throws IndexOutOfRangeException when the extra line is stored.
            Dim fileind() As String
            ReDim fileind(FileLength)
            Dim fileind1() As String
            ReDim fileind1(FileLength)
            i = 0    ' MASTER READ DATABASE

            Using reader As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)


                While reader.Peek() >= 0


                    i += 1
                    fileind(i) = reader.ReadLine()

                    Dim Ball(7) As String

                    ' Combination lines use the same fixed columns, plus a sixth number at
                    ' position 16. Ball(6) is only copied to the output and the display; the
                    ' scoring uses Ball(1) to Ball(5).
                    Ball(6) = Mid(fileind(i), 16, 2)
                    Ball(5) = Mid(fileind(i), 13, 2)
                    Ball(4) = Mid(fileind(i), 10, 2)
                    Ball(3) = Mid(fileind(i), 7, 2)
                    Ball(2) = Mid(fileind(i), 4, 2)
                    Ball(1) = Mid(fileind(i), 1, 2)

                    Dim Tens(7) As String
                    ' Tens and Ones split each ball's text into its first and second characters,
                    ' so "07" gives "0" and "7".
                    Tens(1) = Mid(Ball(1), 1, 1)
                    Tens(2) = Mid(Ball(2), 1, 1)
                    Tens(3) = Mid(Ball(3), 1, 1)
                    Tens(4) = Mid(Ball(4), 1, 1)
                    Tens(5) = Mid(Ball(5), 1, 1)


                    Dim Ones(7) As String
                    Ones(1) = Mid(Ball(1), 2, 1)
                    Ones(2) = Mid(Ball(2), 2, 1)
                    Ones(3) = Mid(Ball(3), 2, 1)
                    Ones(4) = Mid(Ball(4), 2, 1)
                    Ones(5) = Mid(Ball(5), 2, 1)


                    ' CDD takes the BothLastA text as is, while Nm in the drawing loop went
                    ' through Val. Every comparison below applies Val again, so both loops work on
                    ' the same numbers.
                    Dim CDD(6) As String
                    CDD(1) = BothLastA(1)
                    CDD(2) = BothLastA(2)
                    CDD(3) = BothLastA(3)
                    CDD(4) = BothLastA(4)
                    CDD(5) = BothLastA(5)
                    ' Pep5Total is the combination's counterpart of Lm, but the tests are joined
                    ' with OrElse, so each last number adds at most 1 however many balls match.
                    ' For example, CDD=12 with balls 10 and 15 adds 2 to Lm for a drawing but only
                    ' 1 here. Pep5Total therefore stays within 0 to 5.
                    For x = 1 To 5
                        If _
                            (Math.Abs(Val(CDD(x)) + 1) = Val(Ball(1))) OrElse (Math.Abs(Val(CDD(x)) + 1) = Val(Ball(2))) OrElse
                            (Math.Abs(Val(CDD(x)) + 1) = Val(Ball(3))) OrElse (Math.Abs(Val(CDD(x)) + 1) = Val(Ball(4))) OrElse
                            (Math.Abs(Val(CDD(x)) + 1) = Val(Ball(5))) OrElse (Math.Abs(Val(CDD(x)) - 1) = Val(Ball(1))) OrElse
                            (Math.Abs(Val(CDD(x)) - 1) = Val(Ball(2))) OrElse (Math.Abs(Val(CDD(x)) - 1) = Val(Ball(3))) OrElse
                            (Math.Abs(Val(CDD(x)) - 1) = Val(Ball(4))) OrElse (Math.Abs(Val(CDD(x)) - 1) = Val(Ball(5))) OrElse
                            (Math.Abs(Val(CDD(x)) + 2) = Val(Ball(1))) OrElse (Math.Abs(Val(CDD(x)) + 2) = Val(Ball(2))) OrElse
                            (Math.Abs(Val(CDD(x)) + 2) = Val(Ball(3))) OrElse (Math.Abs(Val(CDD(x)) + 2) = Val(Ball(4))) OrElse
                            (Math.Abs(Val(CDD(x)) + 2) = Val(Ball(5))) OrElse (Math.Abs(Val(CDD(x)) - 2) = Val(Ball(1))) OrElse
                            (Math.Abs(Val(CDD(x)) - 2) = Val(Ball(2))) OrElse (Math.Abs(Val(CDD(x)) - 2) = Val(Ball(3))) OrElse
                            (Math.Abs(Val(CDD(x)) - 2) = Val(Ball(4))) OrElse (Math.Abs(Val(CDD(x)) - 2) = Val(Ball(5))) OrElse
                            (Math.Abs(Val(CDD(x)) + 3) = Val(Ball(1))) OrElse (Math.Abs(Val(CDD(x)) + 3) = Val(Ball(2))) OrElse
                            (Math.Abs(Val(CDD(x)) + 3) = Val(Ball(3))) OrElse (Math.Abs(Val(CDD(x)) + 3) = Val(Ball(4))) OrElse
                            (Math.Abs(Val(CDD(x)) + 3) = Val(Ball(5))) OrElse (Math.Abs(Val(CDD(x)) - 3) = Val(Ball(1))) OrElse
                            (Math.Abs(Val(CDD(x)) - 3) = Val(Ball(2))) OrElse (Math.Abs(Val(CDD(x)) - 3) = Val(Ball(3))) OrElse
                            (Math.Abs(Val(CDD(x)) - 3) = Val(Ball(4))) OrElse (Math.Abs(Val(CDD(x)) - 3) = Val(Ball(5))) OrElse
                            (Math.Abs(Val(CDD(x)) + 4) = Val(Ball(1))) OrElse (Math.Abs(Val(CDD(x)) + 4) = Val(Ball(2))) OrElse
                            (Math.Abs(Val(CDD(x)) + 4) = Val(Ball(3))) OrElse (Math.Abs(Val(CDD(x)) + 4) = Val(Ball(4))) OrElse
                            (Math.Abs(Val(CDD(x)) + 4) = Val(Ball(5))) OrElse (Math.Abs(Val(CDD(x)) - 4) = Val(Ball(1))) OrElse
                            (Math.Abs(Val(CDD(x)) - 4) = Val(Ball(2))) OrElse (Math.Abs(Val(CDD(x)) - 4) = Val(Ball(3))) OrElse
                            (Math.Abs(Val(CDD(x)) - 4) = Val(Ball(4))) OrElse (Math.Abs(Val(CDD(x)) - 4) = Val(Ball(5))) OrElse
                            (Val(CDD(x)) = Val(Ball(1))) OrElse
                            (Val(CDD(x)) = Val(Ball(2))) OrElse (Val(CDD(x)) = Val(Ball(3))) OrElse (Val(CDD(x)) = Val(Ball(4))) OrElse
                            (Val(CDD(x)) = Val(Ball(5))) Then Pep5Total += 1
                    Next

                    ' This loop mirrors the first Fn loop for the combination, but x starts at 1,
                    ' not 0, and each x adds at most 1 because of OrElse. It can add up to 10 to
                    ' Ep5Total.
                    For x = 1 To 10
                        If _
                            (Math.Abs(Val(CDD(5)) - Val(ResultsA2)) = Math.Abs(Val(Ball(1)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - Val(ResultsA2)) = Math.Abs(Val(Ball(2)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - Val(ResultsA2)) = Math.Abs(Val(Ball(3)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - Val(ResultsA2)) = Math.Abs(Val(Ball(4)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - Val(ResultsA2)) = Math.Abs(Val(Ball(5)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - Val(ResultsA2)) = Math.Abs(Val(Ball(1)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - Val(ResultsA2)) = Math.Abs(Val(Ball(2)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - Val(ResultsA2)) = Math.Abs(Val(Ball(3)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - Val(ResultsA2)) = Math.Abs(Val(Ball(4)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - Val(ResultsA2)) = Math.Abs(Val(Ball(5)) + x)) Then Ep5Total += 1
                    Next

                    ' One 1 to 5 loop drives three scores: Sp5Total mirrors Gt using CDD(3), and
                    ' Sp4Total mirrors Pe using CDD(4). Ep5Total gets the Fn-style tests shifted
                    ' by 10 and 20. Each x adds at most 1 to each score, so Sp5Total and Sp4Total
                    ' stay within 0 to 5, and Ep5Total within 0 to 15 in all.
                    For x = 1 To 5
                        If _
                            (Math.Abs(Val(CDD(3)) - Val(ResultsA2)) = Math.Abs(Val(Ball(1)) - x)) OrElse
                            (Math.Abs(Val(CDD(3)) - Val(ResultsA2)) = Math.Abs(Val(Ball(2)) - x)) OrElse
                            (Math.Abs(Val(CDD(3)) - Val(ResultsA2)) = Math.Abs(Val(Ball(3)) - x)) OrElse
                            (Math.Abs(Val(CDD(3)) - Val(ResultsA2)) = Math.Abs(Val(Ball(4)) - x)) OrElse
                            (Math.Abs(Val(CDD(3)) - Val(ResultsA2)) = Math.Abs(Val(Ball(5)) - x)) OrElse
                            (Math.Abs(Val(CDD(3)) - Val(ResultsA2)) = Math.Abs(Val(Ball(1)) + x)) OrElse
                            (Math.Abs(Val(CDD(3)) - Val(ResultsA2)) = Math.Abs(Val(Ball(2)) + x)) OrElse
                            (Math.Abs(Val(CDD(3)) - Val(ResultsA2)) = Math.Abs(Val(Ball(3)) + x)) OrElse
                            (Math.Abs(Val(CDD(3)) - Val(ResultsA2)) = Math.Abs(Val(Ball(4)) + x)) OrElse
                            (Math.Abs(Val(CDD(3)) - Val(ResultsA2)) = Math.Abs(Val(Ball(5)) + x)) OrElse
                            (Math.Abs(Val(CDD(3)) + Val(ResultsA2)) = Math.Abs(Val(Ball(1)) - x)) OrElse
                            (Math.Abs(Val(CDD(3)) + Val(ResultsA2)) = Math.Abs(Val(Ball(2)) - x)) OrElse
                            (Math.Abs(Val(CDD(3)) + Val(ResultsA2)) = Math.Abs(Val(Ball(3)) - x)) OrElse
                            (Math.Abs(Val(CDD(3)) + Val(ResultsA2)) = Math.Abs(Val(Ball(4)) - x)) OrElse
                            (Math.Abs(Val(CDD(3)) + Val(ResultsA2)) = Math.Abs(Val(Ball(5)) - x)) OrElse
                            (Math.Abs(Val(CDD(3)) + Val(ResultsA2)) = Math.Abs(Val(Ball(1)) + x)) OrElse
                            (Math.Abs(Val(CDD(3)) + Val(ResultsA2)) = Math.Abs(Val(Ball(2)) + x)) OrElse
                            (Math.Abs(Val(CDD(3)) + Val(ResultsA2)) = Math.Abs(Val(Ball(3)) + x)) OrElse
                            (Math.Abs(Val(CDD(3)) + Val(ResultsA2)) = Math.Abs(Val(Ball(4)) + x)) OrElse
                            (Math.Abs(Val(CDD(3)) + Val(ResultsA2)) = Math.Abs(Val(Ball(5)) + x)) Then Sp5Total += 1

                        If _
                            (Math.Abs(Val(CDD(4)) - Val(ResultsA2)) = Math.Abs(Val(Ball(1)) - x)) OrElse
                            (Math.Abs(Val(CDD(4)) - Val(ResultsA2)) = Math.Abs(Val(Ball(2)) - x)) OrElse
                            (Math.Abs(Val(CDD(4)) - Val(ResultsA2)) = Math.Abs(Val(Ball(3)) - x)) OrElse
                            (Math.Abs(Val(CDD(4)) - Val(ResultsA2)) = Math.Abs(Val(Ball(4)) - x)) OrElse
                            (Math.Abs(Val(CDD(4)) - Val(ResultsA2)) = Math.Abs(Val(Ball(5)) - x)) OrElse
                            (Math.Abs(Val(CDD(4)) - Val(ResultsA2)) = Math.Abs(Val(Ball(1)) + x)) OrElse
                            (Math.Abs(Val(CDD(4)) - Val(ResultsA2)) = Math.Abs(Val(Ball(2)) + x)) OrElse
                            (Math.Abs(Val(CDD(4)) - Val(ResultsA2)) = Math.Abs(Val(Ball(3)) + x)) OrElse
                            (Math.Abs(Val(CDD(4)) - Val(ResultsA2)) = Math.Abs(Val(Ball(4)) + x)) OrElse
                            (Math.Abs(Val(CDD(4)) - Val(ResultsA2)) = Math.Abs(Val(Ball(5)) + x)) OrElse
                            (Math.Abs(Val(CDD(4)) + Val(ResultsA2)) = Math.Abs(Val(Ball(1)) - x)) OrElse
                            (Math.Abs(Val(CDD(4)) + Val(ResultsA2)) = Math.Abs(Val(Ball(2)) - x)) OrElse
                            (Math.Abs(Val(CDD(4)) + Val(ResultsA2)) = Math.Abs(Val(Ball(3)) - x)) OrElse
                            (Math.Abs(Val(CDD(4)) + Val(ResultsA2)) = Math.Abs(Val(Ball(4)) - x)) OrElse
                            (Math.Abs(Val(CDD(4)) + Val(ResultsA2)) = Math.Abs(Val(Ball(5)) - x)) OrElse
                            (Math.Abs(Val(CDD(4)) + Val(ResultsA2)) = Math.Abs(Val(Ball(1)) + x)) OrElse
                            (Math.Abs(Val(CDD(4)) + Val(ResultsA2)) = Math.Abs(Val(Ball(2)) + x)) OrElse
                            (Math.Abs(Val(CDD(4)) + Val(ResultsA2)) = Math.Abs(Val(Ball(3)) + x)) OrElse
                            (Math.Abs(Val(CDD(4)) + Val(ResultsA2)) = Math.Abs(Val(Ball(4)) + x)) OrElse
                            (Math.Abs(Val(CDD(4)) + Val(ResultsA2)) = Math.Abs(Val(Ball(5)) + x)) Then Sp4Total += 1

                        ' This block adds to the Ep5Total already raised by the 1 to 10 loop, in
                        ' the same way Fn collects from both drawing loops.
                        If _
                            (Math.Abs(Val(CDD(5)) - 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(1)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(2)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(3)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(4)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(5)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(1)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(2)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(3)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(4)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(5)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 10 + Val(ResultsA2)) = Math.Abs(Val(Ball(1)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 10 + Val(ResultsA2)) = Math.Abs(Val(Ball(2)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 10 + Val(ResultsA2)) = Math.Abs(Val(Ball(3)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 10 + Val(ResultsA2)) = Math.Abs(Val(Ball(4)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 10 + Val(ResultsA2)) = Math.Abs(Val(Ball(5)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(1)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(2)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(3)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(4)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 10 - Val(ResultsA2)) = Math.Abs(Val(Ball(5)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(1)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(2)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(3)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(4)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(5)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(1)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(2)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(3)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(4)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) - 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(5)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 20 + Val(ResultsA2)) = Math.Abs(Val(Ball(1)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 20 + Val(ResultsA2)) = Math.Abs(Val(Ball(2)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 20 + Val(ResultsA2)) = Math.Abs(Val(Ball(3)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 20 + Val(ResultsA2)) = Math.Abs(Val(Ball(4)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 20 + Val(ResultsA2)) = Math.Abs(Val(Ball(5)) - x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(1)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(2)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(3)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(4)) + x)) OrElse
                            (Math.Abs(Val(CDD(5)) + 20 - Val(ResultsA2)) = Math.Abs(Val(Ball(5)) + x)) Then Ep5Total += 1
                    Next

                    ' The combination's counts are joined the same way as Cht so the two can be
                    ' compared. The joined digits must stay within Integer range, or CInt throws
                    ' OverflowException.
                    GtA2 = CInt(CStr(Sp4Total) & CStr(FpTotal) & CStr(Sp5Total) & CStr(Ep5Total) & CStr(Pep5Total) & CStr(ResultsA2) & CStr(ResultsA1))

                    ' ResultsB1 counts how many past drawings have the same digit signature as
                    ' this combination.
                    For x = 1 To 1000
                        ' Only Cht(1) to Cht(1000) are checked, so a 1001st drawing line never
                        ' takes part. The joined text is compared as a number through Val, so a
                        ' Cht of "203125105" matches only a GtA2 of 203125105.
                        If Val(Cht(x)) = GtA2 Then ResultsB1 += 1
                    Next
                    ' A negative ResultsA1 is raised to 0 before it is compared with Fn5B and
                    ' tested against the Save1(11) limit.
                    If ResultsA1 < 0 Then ResultsA1 = 0
                    ' Only the first 100 drawing lines are checked, and one equal value is enough.
                    ' A flag set here stays True until the reset after scoring. For example,
                    ' Sp5Total=3 and Gt(47)=3 set Save1(1), whatever the other 99 lines hold.
                    For x = 1 To 100
                        If Sp5Total = Gt(x) Then Save1(1) = True
                        If FpTotal = Fp(x) Then Save1(2) = True
                        If Ep5Total = Fn(x) Then Save1(4) = True
                        If ResultsA1 = Val(Fn5B(x)) Then Save1(6) = True
                    Next

                    Save1(7) = If(Sp5Total >= 12, True, Sp5Total <= 15)
                    ' These flags are plain range tests on the combination's own counters,
                    ' evaluated afresh for each combination. For example, an FpTotal of 3 leaves
                    ' Save1(8) False.
                    Save1(8) = FpTotal <= 2
                    Save1(11) = ResultsA1 <= 5
                    Save1(13) = ResultsB2 <= 1000
                    Save1(14) = ResultsBD = 0
                    Save1(15) = ResultsBD1 = 0
                    Save1(16) = ResultsB = 0
                    Save1(17) = ResultsB3 = 0

                    ' The score for a combination is the number of Save1 flags from 1 through 17
                    ' that are True.
                    For x = 1 To 17
                        ' For example, with flags 1, 2, 8, 11 and 13 True and the rest False,
                        ' Skip_Total becomes 5.
                        If Save1(x) = True Then Skip_Total += 1
                    Next

                    ' The answer log is written only with answer check ticked, which at the start
                    ' of the run also set the stage to 1.
                    If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                        Dim Path11 As String = My.Application.Info.DirectoryPath & "/Database/Answers/Filter11.txt"
                        Dim objWriter As System.IO.StreamWriter
                        ' The answer log gets one score per line, in the same order as the
                        ' combinations in the input file.
                        objWriter = New System.IO.StreamWriter(Path11, True)
                        objWriter.Write(CStr(Skip_Total) & " " & Chr(13) & Chr(10))
                        objWriter.Close()
                    End If

                    FilterN(11) = x

                    If Test_Mode Then
                        ' Writes one line per flag that is False, with the flag number after the
                        ' "|".
                        For x = 1 To 17
                            ' A combination with three False flags writes three lines. Each line
                            ' repeats all the counters and ends with the number of a different
                            ' failing flag.
                            If Save1(x) = False Then
                                Dim Path18 As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter11.txt"
                                Dim objWriter As System.IO.StreamWriter
                                objWriter = New System.IO.StreamWriter(Path18, True)

                                objWriter.Write(CStr(Skip_Total) & " " & CStr(Sp5Total) & " " & CStr(FpTotal) & " " & CStr(Sp4Total) & " " & CStr(Ep5Total) & " " _
                                                & CStr(ResultsA1) & " " & CStr(ResultsB1) & " " & CStr(ResultsB2) & " " & CStr(ResultsBD) & " " & CStr(ResultsBD1) & " " & CStr(ResultsB) & " " & CStr(ResultsB3) _
                                                & " | " & CStr(x) & Chr(13) & Chr(10))
                                objWriter.Close()
                            End If
                        Next

                        ' The test log records each combination's score followed by its first five
                        ' balls.
                        Dim Path1 As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter11.txt"
                        Dim objWriter1 As System.IO.StreamWriter
                        objWriter1 = New System.IO.StreamWriter(Path1, True)

                        ' Three spaces separate the score from the balls, and Ball(6) is not
                        ' written.
                        objWriter1.Write(CStr(Skip_Total) & "   " & Ball(1) & " " & Ball(2) & " " & Ball(3) & " " & Ball(4) & " " & Ball(5) & Chr(13) & Chr(10))
                        objWriter1.Close()
                        My.Application.DoEvents()
                    End If

                    ' In Smart List mode without AutoSetA, each combination's score is shown in a
                    ' message box, and the loop waits until it is closed. Otherwise the score is
                    ' stored in SATM(11) for automatic setup.
                    If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                        ' MsgBox blocks this loop until the box is closed, so a Smart List run
                        ' shows one box for each combination.
                        MsgBox(Skip_Total)
                    Else
                        ' SATM(11) receives the score as text and is overwritten by each
                        ' combination. After the loop it holds the last combination's score.
                        SATM(11) = CStr(Skip_Total)
                        ASAF = True
                    End If
                    ' A combination is kept when its score lies in the inclusive range
                    ' sAF11..sAF11b. For example, with a range of 8 to 12, a score of 10 is kept
                    ' and a score of 13 is not. CInt throws if either box does not hold a whole
                    ' number.
                    If (Skip_Total >= CInt(SetAnswers.sAF11.Text)) AndAlso (Skip_Total <= CInt(SetAnswers.sAF11b.Text)) Then
                        ' Once any combination is kept, Next_File stays True for the rest of the
                        ' run. After the loop it decides whether FilterNumber moves on to the next
                        ' stage.
                        Next_File = True
                        frmSYDEDEX.lblMatch.Text = "Match"
                        ResultsSave += 1
                        ' The kept line is rebuilt from the parsed balls with single spaces, so
                        ' the two-character fields stay at columns 1, 4, 7, 10, 13 and 16. For
                        ' example, "05 12 23 34 45 06" is saved unchanged. Anything after column
                        ' 17 of the input line is dropped.
                        fileind1(ResultsSave) = Ball(1) & " " & Ball(2) & " " & Ball(3) & " " & Ball(4) & " " & Ball(5) & " " & Ball(6)
                        With frmSYDEDEX
                            .Ft += 1
                            .lblFT.Text = CStr(.Ft)
                        End With
                    Else
                        ' A rejected combination lowers lblDT by one. For example, starting from
                        ' 700, three rejections leave 697, which a later stage reads as its
                        ' FileLength.
                        Fnm += 1
                        With frmSYDEDEX
                            .lblMatch.Text = "No Match"
                            .lblFNM.Text = CStr(Fnm)
                            .lblDT.Text = CStr(CInt(.lblDT.Text) - 1)
                        End With
                    End If

                    ' These totals are built with += inside the loops, so they must be reset
                    ' before the next combination. Otherwise scores would carry over from one line
                    ' to the next.
                    Sp5Total = 0 : Ep5Total = 0 : FpTotal = 0 : Sp4Total = 0 : Pep5Total = 0 : ResultsB1 = 0
                    ResultsB2 = 0 : ResultsBD = 0 : ResultsBD1 = 0
                    ResultsB = 0 : ResultsB3 = 0 : Skip_Total = 0
                    For x = 1 To 17
                        Save1(x) = False
                    Next

                    ' SavePlace counts combinations since the last refresh of the ball labels
                    ' below.
                    SavePlace += 1

                    ' ProgressBar.Value must stay between Minimum and Maximum. An i larger than
                    ' FileLength throws ArgumentOutOfRangeException.
                    With frmSYDEDEX.PBarMain
                        .Maximum = FileLength
                        .Minimum = 0
                        .Value = i
                    End With

                    ' The ball labels and the time estimate are refreshed only every 60
                    ' combinations, which limits how often the UI is updated.
                    If SavePlace >= 60 Then
                        ' This extra DoEvents runs once per 60 combinations. The labels show the
                        ' most recently read combination, whether it was kept or not.
                        My.Application.DoEvents()
                        With frmSYDEDEX
                            .lblB1.Text = Ball(1)
                            .lblB2.Text = Ball(2)
                            .lblB3.Text = Ball(3)
                            .lblB4.Text = Ball(4)
                            .lblB5.Text = Ball(5)
                            .lblB6.Text = Ball(6)
                        End With

                        SavePlace = 0
                        ' Remain_Time is only read here, not changed. SecsHhmmss from the imported
                        ' module turns it into text for the label.
                        frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)

                    End If

                End While
            End Using

            ' Results are written only when neither Smart List nor test mode is checked, and only
            ' for kept combinations.
            If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked AndAlso frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
                frmSYDEDEX.Label5.Text = "Saving Results..."
                Dim objWriter As System.IO.StreamWriter
                ' The writer appends, which is why the output file was deleted at the start of the
                ' run. Path is joined with FilterFileSave as plain text, so it must already end
                ' with a separator.
                objWriter = New System.IO.StreamWriter(Path & FilterFileSave, True)

                ' Kept lines are written in the order they were accepted, one per line. When
                ' ResultsSave is 0 the loop body does not run, and the file is left as the
                ' constructor opened it.
                For x = 1 To ResultsSave
                    objWriter.WriteLine(fileind1(x))
                    With frmSYDEDEX.PBarMain
                        ' Maximum is set before Value on each pass, so Value x never exceeds it.
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = x
                    End With
                    ' Each saved line is cleared as soon as it is written, so its string can be
                    ' released before the whole file is done.
                    fileind1(x) = Nothing
                    My.Application.DoEvents()
                Next
                ' Close flushes the buffered lines to disk. The next stage reads this file, so it
                ' has to be closed before CmdStartm_Click_1 starts that stage.
                objWriter.Close()
            End If

            ' With no line kept, the next stage reads this stage's input again, so lblDT goes back to
            ' its line count.
            If Next_File = True Then
                ' For example, after stage 2 keeps any line, FilterNumber becomes 3 and the next
                ' run reads lotto_filter2.txt.
                FilterNumber += 1
            Else
                frmSYDEDEX.lblDT.Text = CStr(FileLength)
            End If
            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Cleaning..."
            ' The next run starts from inside this constructor, while this frame is still live.
            ' Setting these arrays to Nothing drops their references first, so the old data is not
            ' held while the nested run allocates its own arrays.
            fileind = Nothing
            AllZA = Nothing
            fileind1 = Nothing
            Tst = Nothing
            Pe = Nothing
            Fp = Nothing
            Gt = Nothing
            Fn = Nothing
            Lm = Nothing
            Fn5A = Nothing
            Fn5B = Nothing
            Cht = Nothing
            My.Application.DoEvents()
            With frmSYDEDEX
                .lblFilterName.Text = "Finished..."
                .Label5.Text = "Finished..."
                .lblMatch.Text = "..."
                ' The wait picture is hidden just before the next run is started.
                .picWait.Visible = False
                ' This call starts the next filter run, while this constructor is still on the
                ' call stack.
                .CmdStartm_Click_1(Nothing, EventArgs.Empty)
            End With
        End Sub

    End Class
End Namespace
