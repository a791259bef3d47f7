' Runs one stage of a chained filter over lines of six two-digit numbers: constructing Filter07
' picks an input file from FilterNumber and the form's check boxes, scores each line, and appends
' the lines whose score falls in the range typed on SetAnswers to lotto_filter{FilterNumber}.txt.
' Each line is split into its six numbers and their first and second digits, and a series of tests
' compares these with the arrays FirstLastA, SecondLastA and BothLastA, setting flags in i that
' become pass/fail entries in Save1. The score, Skip_Total, counts the passing entries, or stays
' at zero unless a fixed set of them all pass. State shared with the rest of the program carries
' the chain: lblDT holds the survivor count that the next stage reads as its FileLength,
' FilterNumber advances only when a line matched, and the constructor ends by calling
' CmdStartm_Click_1.
Option Explicit On

Namespace Filters
Public Class Filter07
    ''' <summary>
    ''' All the work happens in the constructor: New Filter07 reads, scores and saves a whole file,
    ''' updating frmSYDEDEX as it goes, and returns only after CmdStartm_Click_1 at the end has
    ''' returned.
    ''' </summary>
    Sub New()

        mdlPublic.FilterFile = GetFilterFile.GetFilterFileName(FilterFile)
        ' Either check box resets FilterNumber to 1, so with either ticked the input is counted
        ' afresh by DbCount rather than taken from lblDT.
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            mdlPublic.FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If

        My.Application.DoEvents()
        ' At stage 1 DbCount leaves the input's line count in CountTotal; that count sizes the
        ' arrays below and seeds lblDT, from which non-matches are then subtracted.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            DbCount(mdlPublic.FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength
        End If
        ' Later stages read the previous stage's output, e.g. FilterNumber 3 reads
        ' lotto_filter2.txt and writes lotto_filter3.txt, and take lblDT, left by the previous
        ' stage, as that file's line count.
        If FilterNumber > 1 Then
            FilterFile = String.Format("lotto_filter{0}.txt", FilterNumber - 1)
            FileLength = frmSYDEDEX.lblDT.Text
        End If
        ' The clamp comes after the input file is chosen. For a zero or negative FilterNumber, the
        ' input stays as GetFilterFileName returned and is counted as at stage 1, and only the
        ' output name uses 1.
        If FilterNumber < 1 Then FilterNumber = 1
        My.Application.DoEvents()
        Next_File = False
        Start_Total = 0
        SALoad = True

        FilterFileSave = String.Format("lotto_filter{0}.txt", FilterNumber)


        ' Results are appended to the output at the end, so an existing lotto_filterN.txt is
        ' deleted first; with the smart-list box ticked the old file is kept, and that box also
        ' stops the final save.
        FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Test_Mode = False Then
                If IO.File.Exists(FileDel) Then
                    IO.File.Delete(FileDel)
                End If
            End If
        End If
        ' The test-mode logs and the answers file are opened for appending once per line, so they
        ' are cleared here to hold only this run's rows.
        If Test_Mode = True Then
            FileDel = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Filter7.txt"
            If IO.File.Exists(FileDel) Then
                IO.File.Delete(FileDel)
            End If
        End If
        If Test_Mode = True Then
            FileDel = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Failed/Filter7.txt"
            If IO.File.Exists(FileDel) Then
                IO.File.Delete(FileDel)
            End If
        End If
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FileDel = My.Application.Info.DirectoryPath + "/Database/Answers/Filter7.txt"
            If IO.File.Exists(FileDel) Then
                IO.File.Delete(FileDel)
            End If
        End If

        ' Both counters start at 1 and rise by one for each line read in test mode, so after n
        ' lines they hold n + 1.
        TestModeiCount = 1
        TestModeiCount_T = 1

        frmSYDEDEX.lblFilterName.Text = "(Last Number / Digit)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"

        ' Only a(1) to a(3) are ever assigned in the Back7 loop, so a(4) and a(5) keep their
        ' initial 0.
        Dim a(30) As Integer
        ' i holds one flag per test, indexed 1 to 41; a flag is only ever set to 1 and is cleared
        ' back to 0 at SkipSave after each line.
        Dim i(100) As Integer

        Dim FD1 As Integer = 0

        Dim CNT As Integer = 0

        'results save array
        Dim Output(FileLength) As String
        ' Output and Lines each have FileLength + 1 slots with index 0 unused, so the input must
        ' not hold more lines than FileLength, and ResultsSave, which this method never clears,
        ' must stay within FileLength too.
        Dim Lines(FileLength) As String
        Dim LineCount As Integer = 0

        'Filter file to array
        If Test_Mode = True Then FilterFile = "Smart_List--(Test).txt"

        ' Lines are read until Peek reports the end of the stream; in test mode the file name set
        ' just above replaces the chosen stage file, while FileLength still comes from that stage.
        Using reader As New IO.StreamReader(My.Application.Info.DirectoryPath + "/Database/Filters/" + FilterFile)
            Do While reader.Peek >= 0
                ' In test mode every line is preceded by a run of Last15WithSingles and
                ' Last15WithSingles_Second_Pass on new instances.
                If Test_Mode = True Then
                    TestModeiCount += 1
                    TestModeiCount_T += 1
                    Dim Last15self As New Last15
                    Last15self.Last15WithSingles()
                    Dim Last15self2 As New Last15SecondPass
                    Last15self2.Last15WithSingles_Second_Pass()
                End If

                LineCount += 1
                Lines(LineCount) = reader.ReadLine
                ' The six numbers are taken as two characters each from columns 1, 4, 7, 10, 13
                ' and 16, as in "07 12 23 34 45 56"; a short line gives empty fields, which Val
                ' reads as 0.
                Dim Both(7) As String
                Both(6) = Mid(Lines(LineCount), 16, 2)
                Both(5) = Mid(Lines(LineCount), 13, 2)
                Both(4) = Mid(Lines(LineCount), 10, 2)
                Both(3) = Mid(Lines(LineCount), 7, 2)
                Both(2) = Mid(Lines(LineCount), 4, 2)
                Both(1) = Mid(Lines(LineCount), 1, 2)

                ' SecondLast(k) is the second character and FirstLast(k) the first character of
                ' number k: for "07", FirstLast is "0" and SecondLast is "7".
                Dim SecondLast(7) As String
                SecondLast(6) = Mid(Both(6), 2, 1)
                SecondLast(5) = Mid(Both(5), 2, 1)
                SecondLast(4) = Mid(Both(4), 2, 1)
                SecondLast(3) = Mid(Both(3), 2, 1)
                SecondLast(2) = Mid(Both(2), 2, 1)
                SecondLast(1) = Mid(Both(1), 2, 1)

                Dim FirstLast(7) As String
                FirstLast(6) = Mid(Both(6), 1, 1)
                FirstLast(5) = Mid(Both(5), 1, 1)
                FirstLast(4) = Mid(Both(4), 1, 1)
                FirstLast(3) = Mid(Both(3), 1, 1)
                FirstLast(2) = Mid(Both(2), 1, 1)
                FirstLast(1) = Mid(Both(1), 1, 1)

                Dim FirstDigits(6) As Integer
                Dim SecondDigits(6) As Integer


                ' Test 1 compares the first digit of each of the first five numbers with every
                ' second digit among those five, the number's own included, and sets i(1) when it
                ' equals that digit, one more, or one or two less. For 12, first digit 1 equals 2
                ' - 1, so that number alone sets the flag. The sixth number takes no part.
                x = 1
                Do Until x = 6
                    y = 1
                    Do Until y = 6
                        FirstDigits(x) = Val(FirstLast(x))
                        SecondDigits(y) = Val(SecondLast(y))
                        If FirstDigits(x) = SecondDigits(y) Then
                            i(1) = 1
                        End If
                        If FirstDigits(x) = Math.Abs(SecondDigits(y) + 1) Then
                            i(1) = 1
                        End If
                        If FirstDigits(x) = Math.Abs(SecondDigits(y) - 1) Then
                            i(1) = 1
                        End If
                        If FirstDigits(x) = Math.Abs(SecondDigits(y) - 2) Then
                            i(1) = 1
                        End If
                        My.Application.DoEvents()
                        y += 1
                    Loop
                    x += 1
                Loop
                'pt 2
                z = 1
                ' Test 2 sets i(2) as soon as one sum of a FirstLastA entry (1 to 5) and a first
                ' digit of numbers 2 to 5 differs from any second digit of the first five numbers;
                ' it stays 0 only if every such sum equals every one of those digits.
                Do Until z = 6
                    y = 2
                    Do Until y = 6
                        x = 1
                        Do Until x = 6
                            If Math.Abs(Val(FirstLastA(z)) + Val(FirstLast(y))) <> Val(SecondLast(x)) Then i(2) = 1
                            x += 1
                        Loop
                        y += 1
                    Loop
                    z += 1
                Loop
                'pt 3 last 1
                x = 1
                ' Test 3 sets i(3) when some FirstLastA entry (1 to 5) equals neither the second
                ' nor the first digit of some one of the first five numbers.
                Do Until x = 6
                    y = 1
                    Do Until y = 6
                        If Val(FirstLastA(x)) <> Val(SecondLast(y)) Then
                            If Val(FirstLastA(x)) <> Val(FirstLast(y)) Then

                                i(3) = 1
                            End If
                        End If

                        y += 1
                    Loop
                    x += 1
                Loop




                'last2
                x = 1
' Back7 to Back9 run five times, x going from 1 to 5 through the GoTo after Back9, but only a(1)
' depends on x, so later tests just repeat the same result. With a(1) = |FirstLastA(1) +
' SecondLastA(x)|, i(4) to i(6) are set if any of the five sums equals number 3, 4 or 5.
Back7:
                a(1) = Math.Abs(Val(FirstLastA(1)) + Val(SecondLastA(x)))
                a(2) = Math.Abs(Val(FirstLastA(2)) + Val(SecondLastA(2)))
                a(3) = Math.Abs(Val(FirstLastA(2)) + Val(SecondLastA(3)))
                If Val(a(1)) = Val(Both(3)) Then i(4) = 1
                If Val(a(1)) = Val(Both(4)) Then i(5) = 1
                If Val(a(1)) = Val(Both(5)) Then i(6) = 1
Back7andA:
                ' i(7) is skipped when the second number is 9; since a(4) and a(5) are 0, those
                ' two tests hold only when the second number reads as 0.
                If Val(Both(2)) <> 9 Then
                    If Val(Both(2)) = Val(a(2)) Then i(7) = 1
                    If Val(Both(2)) = Val(a(3)) Then i(7) = 1
                    If Val(Both(2)) = Val(a(4)) Then i(7) = 1
                    If Val(Both(2)) = Val(a(5)) Then i(7) = 1
                End If
                ' i(8) to i(11) flag a(3), the sum of FirstLastA(2) and SecondLastA(3), being
                ' equal to number 2, 3, 4 or 5.
                If Val(a(3)) = Val(Both(2)) Then i(8) = 1
                If Val(a(3)) = Val(Both(3)) Then i(9) = 1
                If Val(a(3)) = Val(Both(4)) Then i(10) = 1
                If Val(a(3)) = Val(Both(5)) Then i(11) = 1
Back8:
                ' i(12) is set when the third number's second digit, unless it is 3 or 9, repeats
                ' as the fourth number's second digit.
                If Val(SecondLast(3)) <> 3 Then
                    If Val(SecondLast(3)) <> 9 Then
                        If Val(SecondLast(3)) = Val(SecondLast(4)) Then i(12) = 1
                    End If
                End If
Back9:
                ' The nested guards leave only second digits 0, 4, 5 and 6 (an empty field reads
                ' as 0), and for those a repeat in the fifth number sets i(13).
                If Val(SecondLast(3)) <> 1 Then
                    If Val(SecondLast(3)) <> 2 Then
                        If Val(SecondLast(3)) <> 3 Then
                            If Val(SecondLast(3)) <> 7 Then
                                If Val(SecondLast(3)) <> 8 Then
                                    If Val(SecondLast(3)) <> 9 Then
                                        If Val(SecondLast(3)) = Val(SecondLast(5)) Then i(13) = 1
                                    End If
                                End If
                            End If

                        End If
                    End If
                End If

                x += 1
                If x <= 5 Then GoTo Back7

                'first last

                If Val(FirstLast(1)) <> 0 Then
                    ' i(16) needs a first number whose nonzero first digit equals FirstLastA(4) or
                    ' SecondLastA(4).
                    If Val(FirstLast(1)) = Val(FirstLastA(4)) Then i(16) = 1
                    If Val(FirstLast(1)) = Val(SecondLastA(4)) Then i(16) = 1
                End If
                ' CNT takes SecondLastA(4), raised from 5 to 6; e.g. with SecondLastA(4) = 5 a
                ' first number of 16 sets i(17), while second digits 0 and 2 never do.
                CNT = Val(SecondLastA(4))
Back1:
                If Val(SecondLast(1)) <> 2 Then
                    If CNT = 5 Then CNT = 6 '5th sum working
                    If Val(SecondLast(1)) <> 0 Then
                        If Val(SecondLast(1)) = CNT Then i(17) = 1
                    End If
                End If
                ' i(18) is set when the fifth number's first digit is nonzero and equals
                ' FirstLastA(1).
                If Val(FirstLast(5)) <> 0 Then
                    If Val(FirstLast(5)) = Val(FirstLastA(1)) Then i(18) = 1
                End If
                ' i(19) to i(23) compare S = |SecondLastA(5) + FirstLastA(5)| with numbers 1 to 5,
                ' skipping 13 or 8 for the first, 13 or 9 for the second and 13 for the third;
                ' e.g. S = 21 with a second number of 21 sets i(20).
                If Val(Both(1)) <> 13 Then
                    If Val(Both(1)) <> 8 Then

                        If Math.Abs(Val(SecondLastA(5)) + Val(FirstLastA(5))) = Val(Both(1)) Then i(19) = 1

                    End If
                End If

                If Val(Both(2)) <> 13 Then
                    If Val(Both(2)) <> 9 Then
                        If Math.Abs(Val(SecondLastA(5)) + Val(FirstLastA(5))) = Val(Both(2)) Then i(20) = 1
                    End If
                End If

                If Val(Both(3)) <> 13 Then
                    If Math.Abs(Val(SecondLastA(5)) + Val(FirstLastA(5))) = Val(Both(3)) Then i(21) = 1
                End If
                If Math.Abs(Val(SecondLastA(5)) + Val(FirstLastA(5))) = Val(Both(4)) Then i(22) = 1


                If Math.Abs(Val(SecondLastA(5)) + Val(FirstLastA(5))) = Val(Both(5)) Then i(23) = 1

                ' i(24) to i(27) compare twice FirstLastA(5) with numbers 2 to 5, skipping 12 for
                ' the second and 10 or 12 for the third.
                If Val(Both(2)) <> 12 Then
                    If Math.Abs(Val(FirstLastA(5))) * 2 = Val(Both(2)) Then i(24) = 1
                End If
                If Val(Both(3)) <> 10 And Val(Both(3)) <> 12 Then
                    If Math.Abs(Val(FirstLastA(5))) * 2 = Val(Both(3)) Then i(25) = 1
                End If
                If Math.Abs(Val(FirstLastA(5))) * 2 = Val(Both(4)) Then i(26) = 1
                If Math.Abs(Val(FirstLastA(5))) * 2 = Val(Both(5)) Then i(27) = 1
                ' i(28) is set when the third number's first digit is 1 to 6, i.e. a two-digit
                ' third number from 10 to 69.
                Select Case Val(FirstLast(3))
                    Case Is = 1, 2, 3, 4, 5, 6
                        i(28) = 1
                End Select


Back16:
                ' i(29) flags BothLastA(1) + BothLastA(2) equal to number 1; i(30) to i(33) flag
                ' BothLastA(2) + BothLastA(3) equal to number 1, 2, 3 or 5.
                CNT = CInt(Val(BothLastA(2))) - 1
                FD1 = Math.Abs(Val(BothLastA(1)) - Val(CNT))
                If Math.Abs(Val(BothLastA(1)) + Val(BothLastA(2))) = Val(Both(1)) Then i(29) = 1
                If Math.Abs(Val(BothLastA(2)) + Val(BothLastA(3))) = Val(Both(1)) Then i(30) = 1
                If Math.Abs(Val(BothLastA(2)) + Val(BothLastA(3))) = Val(Both(2)) Then i(31) = 1
                If Math.Abs(Val(BothLastA(2)) + Val(BothLastA(3))) = Val(Both(3)) Then i(32) = 1
                If Math.Abs(Val(BothLastA(2)) + Val(BothLastA(3))) = Val(Both(5)) Then i(33) = 1
                ' i(34) tests BothLastA(3) + BothLastA(4) against all five numbers unless the
                ' fifth number is 66, in which case it stays 0.
                If Val(Both(5)) <> 66 Then
                    x = 1
Back17:
                    If Math.Abs(Val(BothLastA(3)) + Val(BothLastA(4))) = Val(Both(x)) Then i(34) = 1
                    x += 1
                    If x <= 5 Then GoTo Back17
                End If

Back18:
                ' i(35) to i(38) compare absolute differences of BothLastA pairs with the numbers:
                ' entries 3 and 2 against number 1, 5 and 1 against 1 to 3, 5 and 2 against 1 and
                ' 2, and 1 and 6 against 2 to 5.
                If Math.Abs(Val(BothLastA(3)) - Val(BothLastA(2))) = Val(Both(1)) Then i(35) = 1

Back19:
                If Math.Abs(Val(BothLastA(5)) - Val(BothLastA(1))) = Val(Both(1)) Then i(36) = 1
                If Math.Abs(Val(BothLastA(5)) - Val(BothLastA(1))) = Val(Both(2)) Then i(36) = 1
                If Math.Abs(Val(BothLastA(5)) - Val(BothLastA(1))) = Val(Both(3)) Then i(36) = 1

Back20:
                If Math.Abs(Val(BothLastA(5)) - Val(BothLastA(2))) = Val(Both(1)) Then i(37) = 1
                If Math.Abs(Val(BothLastA(5)) - Val(BothLastA(2))) = Val(Both(2)) Then i(37) = 1

Back21:
                If Math.Abs(Val(BothLastA(1)) - Val(BothLastA(6))) = Val(Both(2)) Then i(38) = 1
                If Math.Abs(Val(BothLastA(1)) - Val(BothLastA(6))) = Val(Both(3)) Then i(38) = 1
                If Math.Abs(Val(BothLastA(1)) - Val(BothLastA(6))) = Val(Both(3)) Then i(38) = 1
                If Math.Abs(Val(BothLastA(1)) - Val(BothLastA(6))) = Val(Both(4)) Then i(38) = 1
                If Math.Abs(Val(BothLastA(1)) - Val(BothLastA(6))) = Val(Both(5)) Then i(38) = 1

Back22:
                ' i(39) stays 0 only if |BothLastA(3) + BothLastA(8)| equals numbers 1, 2, 3 and 4
                ' all at once; any one difference sets it.
                If Math.Abs(Val(BothLastA(3)) + Val(BothLastA(8))) <> Val(Both(1)) Then i(39) = 1
                If Math.Abs(Val(BothLastA(3)) + Val(BothLastA(8))) <> Val(Both(2)) Then i(39) = 1
                If Math.Abs(Val(BothLastA(3)) + Val(BothLastA(8))) <> Val(Both(3)) Then i(39) = 1
                If Math.Abs(Val(BothLastA(3)) + Val(BothLastA(8))) <> Val(Both(4)) Then i(39) = 1


Back23:
                ' FD1 is the gap between BothLastA(1) and BothLastA(2); i(40) is set when numbers
                ' 1 and 2 are that far apart and i(41) when numbers 2 and 3 are, e.g. BothLastA
                ' values 5 and 9 give FD1 = 4, which 12 and 16 match.
                FD1 = Math.Abs(Val(BothLastA(2)) - Val(BothLastA(1)))
                If Math.Abs(Val(Both(2)) - Val(Both(1))) = Val(FD1) Then i(40) = 1
Back24:
                CNT = Math.Abs(Val(BothLastA(3)) - Val(BothLastA(2)))

                If Math.Abs(Val(Both(3)) - Val(Both(2))) = Val(FD1) Then i(41) = 1

                ' Most tests pass when their flag is 0, but 1, 2, 3, 28, 39 and 40 pass when it is
                ' 1. As a flag is only 0 or 1, the <= 1 tests (7, 12, 13, 19, 34, 41) always pass,
                ' and so do 14 and 15, whose flags are not set in this method.
                Save1(1) = (i(1) = 1)
                Save1(2) = (i(2) = 1)
                Save1(3) = (i(3) = 1)
                Save1(4) = (i(4) = 0)
                Save1(5) = (i(5) = 0)
                Save1(6) = (i(6) = 0)
                Save1(7) = (i(7) <= 1)
                Save1(8) = (i(8) = 0)
                Save1(9) = (i(9) = 0)
                Save1(10) = (i(10) = 0)
                Save1(11) = (i(11) = 0)
                Save1(12) = (i(12) <= 1)
                Save1(13) = (i(13) <= 1)
                Save1(14) = (i(14) = 0)
                Save1(15) = (i(15) = 0)
                Save1(16) = (i(16) = 0)
                Save1(17) = (i(17) = 0)
                Save1(18) = (i(18) = 0)
                Save1(19) = (i(19) <= 1)
                Save1(20) = (i(20) = 0)
                Save1(21) = (i(21) = 0)
                Save1(22) = (i(22) = 0)
                Save1(23) = (i(23) = 0)
                Save1(24) = (i(24) = 0)
                Save1(25) = (i(25) = 0)
                Save1(26) = (i(26) = 0)
                Save1(27) = (i(27) = 0)
                Save1(28) = (i(28) = 1)
                Save1(29) = (i(29) = 0)
                Save1(30) = (i(30) = 0)
                Save1(31) = (i(31) = 0)
                Save1(32) = (i(32) = 0)
                Save1(33) = (i(33) = 0)
                Save1(34) = (i(34) <= 1)
                Save1(35) = (i(35) = 0)
                Save1(36) = (i(36) = 0)
                Save1(37) = (i(37) = 0)
                Save1(38) = (i(38) = 0)
                Save1(39) = (i(39) = 1)
                Save1(40) = (i(40) = 1)
                Save1(41) = (i(41) <= 1)
SkipSaveTotals:
                ' Skip_Total gains one for each passing entry from 1 to 41, starting from the
                ' value SkipSave left, but only while all 18 entries in the nested checks pass;
                ' otherwise it gains nothing. Those 18 plus the six that always pass make a
                ' nonzero score at least 24 and at most 41.
                x = 1
                Do
                    If Save1(x) = True Then
                        If Save1(3) = True Then
                            If Save1(5) = True Then
                                If Save1(6) = True Then
                                    If Save1(10) = True Then
                                        If Save1(11) = True Then
                                            If Save1(14) = True Then
                                                If Save1(15) = True Then
                                                    If Save1(16) = True Then
                                                        If Save1(18) = True Then
                                                            If Save1(22) = True Then
                                                                If Save1(23) = True Then
                                                                    If Save1(26) = True Then
                                                                        If Save1(27) = True Then
                                                                            If Save1(29) = True Then
                                                                                If Save1(30) = True Then
                                                                                    If Save1(31) = True Then
                                                                                        If Save1(32) = True Then
                                                                                            If Save1(39) = True Then
                                                                                                Skip_Total += 1
                                                                                            End If
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If


                    x += 1
                Loop Until x = 42

                ' With the answers box ticked, each line's score is appended to
                ' Answers/Filter7.txt, one per row, opening and closing the file each time.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim AWB As String
                    Dim Answer_File As System.IO.StreamWriter
                    AWB = My.Application.Info.DirectoryPath + "/Database/Answers/Filter7.txt"
                    Answer_File = New System.IO.StreamWriter(AWB, True)
                    Answer_File.Write(CStr(Skip_Total) + " " + vbNewLine)
                    Answer_File.Close()
                End If

SkipSave2:
                ' x has just left the counting loop at 42, so FilterN(7) receives 42 for every
                ' line.
                FilterN(7) = x
                ' Test mode logs one "score index" row per failing entry to Failed/Filter7.txt,
                ' then the score and the first five numbers to TestMode/Filter7.txt; the sixth
                ' number is not written.
                If Test_Mode = True Then
                    x = 1
                    Do
                        If Save1(x) = False Then

                            Dim TestModePath As String = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Failed/Filter7.txt"
                            Dim FailedWriter As System.IO.StreamWriter
                            FailedWriter = New System.IO.StreamWriter(TestModePath, True)
                            FailedWriter.Write(Skip_Total & " " & x & vbCrLf)
                            FailedWriter.Close()
                        End If


                        x += 1
                    Loop Until x = 42

                    Dim TestModePathG As String = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Filter7.txt"
                    Dim TestModeWriter As System.IO.StreamWriter
                    TestModeWriter = New System.IO.StreamWriter(TestModePathG, True)
                    TestModeWriter.Write(Skip_Total & "   " & Both(1) & " " & Both(2) & " " & Both(3) & " " & Both(4) & " " & Both(5) & vbCrLf)
                    TestModeWriter.Close()
                    My.Application.DoEvents()
                End If
SkipTestMode:

                ' With the smart-list box ticked and AutoSetA False, each score is shown in a
                ' modal MsgBox that halts the run until dismissed; otherwise it is stored in
                ' SATM(7) and ASAF is raised.
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else
                    SATM(7) = Skip_Total
                    ASAF = True
                End If
                ' A line matches when its score lies in the inclusive range sAF7 to sAF7b, and
                ' CInt throws if either box is not a number; e.g. with 24 and 30 a score of 28
                ' matches and 0 does not. A match stores the six numbers space-separated in Output
                ' and jumps past the no-match counting.
                If Skip_Total >= CInt(SetAnswers.sAF7.Text) Then
                    If Skip_Total <= CInt(SetAnswers.sAF7b.Text) Then
                        Next_File = True
                        frmSYDEDEX.lblMatch.Text = "Match"
                        ResultsSave += 1
                        Output(ResultsSave) = Both(1) + " " + Both(2) + " " + Both(3) + " " + Both(4) + " " + Both(5) + " " + Both(6)
                        frmSYDEDEX.Ft += 1
                        frmSYDEDEX.lblFT.Text = frmSYDEDEX.Ft
                        GoTo SkipSave

                    End If
                End If
                ' Fnm is not reset in this method, so it keeps counting non-matches across runs.
                Fnm += 1
                frmSYDEDEX.lblMatch.Text = "No Match"
                frmSYDEDEX.lblFNM.Text = Fnm
                ' lblDT ends as the number of matches left (or, with none, is put back to the
                ' input's count at the end), and the next stage reads it back as its FileLength.
                ' So it must fall by one for each non-match only.
                frmSYDEDEX.lblDT.Text = (Val(frmSYDEDEX.lblDT.Text) - 1)
SkipSave:
                ' Score, passes and flags 1 to 41 are cleared so the next line starts from zero;
                ' a(1) to a(3) are recomputed each line and need no reset.
                Skip_Total = 0
                Skip_Total_TM = 0
                x = 1
                Do
                    Save1(x) = False
                    i(x) = 0
                    x += 1
                Loop Until x = 42
                ' mdlPublic.SavePlace is separate from the local LineCount, which counts lines
                ' read. This one only paces the display updates.
                mdlPublic.SavePlace += 1

                ' The bar is set to its full range on every line, with Value as the number of
                ' lines read so far.
                With frmSYDEDEX.PBarMain
                    ' ProgressBar throws when Value is outside Minimum to Maximum, so LineCount
                    ' must not exceed FileLength.
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = LineCount
                End With

                ' Every tenth line the form shows the current six numbers and the remaining time,
                ' formatted by SecsHhmmss from Remain_Time.
                If mdlPublic.SavePlace >= 10 Then
                    My.Application.DoEvents()
                    frmSYDEDEX.lblB1.Text = Both(1)
                    frmSYDEDEX.lblB2.Text = Both(2)
                    frmSYDEDEX.lblB3.Text = Both(3)
                    frmSYDEDEX.lblB4.Text = Both(4)
                    frmSYDEDEX.lblB5.Text = Both(5)
                    frmSYDEDEX.lblB6.Text = Both(6)
                    mdlPublic.SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If
            Loop
        End Using

        ' Matches are written only when neither the smart-list nor the test-mode box is ticked;
        ' the writer appends and creates the file if absent, so with ResultsSave at 0 the file is
        ' still created but left empty.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then

                frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
                frmSYDEDEX.Label5.Text = "Saving Results..."
                'Save Results to file
                Dim WriterA As System.IO.StreamWriter
                WriterA = New System.IO.StreamWriter(Path & FilterFileSave, True)

                For x = 1 To ResultsSave
                    WriterA.WriteLine(Output(x))

                    With frmSYDEDEX.PBarMain
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = x
                    End With
                    ' Each entry is set to Nothing once written, and DoEvents runs after each row
                    ' so the bar repaints.
                    Output(x) = Nothing
                    My.Application.DoEvents()
                Next
                WriterA.Close()

            End If
        End If

        ' With no match the next stage reads this stage's input again, so lblDT is put back to its
        ' count.
        If Next_File = True Then FilterNumber += 1 Else frmSYDEDEX.lblDT.Text = FileLength

        'Clear arrays
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        ' Erase releases a, Lines and Output before control moves on.
        Erase a
        Erase Lines
        Erase Output

        My.Application.DoEvents()

        frmSYDEDEX.lblFilterName.Text = "Finished..."
        frmSYDEDEX.Label5.Text = "Finished..."
        frmSYDEDEX.lblMatch.Text = "..."
        frmSYDEDEX.picWait.Visible = False

        ' CmdStartm_Click_1 is called directly with no sender, so whatever it starts runs before
        ' this constructor returns; FilterNumber and lblDT must already hold their final values
        ' here.
        frmSYDEDEX.CmdStartm_Click_1(Nothing, EventArgs.Empty)

    End Sub

End Class
End Namespace
