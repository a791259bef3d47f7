' Runs one stage of a chain of text-file filters: each line of the input list is split into six
' two-character numbers, scored against 34 rules, and kept when the number of rules it passes lies
' inside the range typed into SetAnswers.sAF2 and sAF2b. The rules compare the line's digits,
' digit reversals and digit pairs with the shared arrays FirstLastA, SecondLastA and BothLastA.
' All the work happens in the constructor, which picks the input file from the form's check boxes
' and FilterNumber, reads it line by line, then appends the kept lines to
' lotto_filter{FilterNumber}.txt unless chkBoxSL or chkBoxTM is checked. State is shared through
' values declared outside this file, such as FilterNumber, FileLength, Skip_Total, Save1 and
' ResultsSave, and through form labels: lblDT carries the surviving line count to the next stage,
' which reads this stage's output. Test mode and the check-answers box also append per-line counts
' to extra files.
Imports System.IO
Imports EvriDor.MdlFileLength
Imports System.Media
Imports EvriDor.MdlSecsHhmmss
Imports EvriDor.Last15
Imports EvriDor.Last15SecondPass

Namespace Filters
''' <summary>
''' Holds no fields of its own; every counter it touches is declared outside this file, so values
''' such as ResultsSave and Fnm carry whatever they held before New runs unless the code below
''' resets them.
''' </summary>
Public Class Filter02

    ''' <summary>
    ''' Constructing the object runs the whole filter synchronously; the DoEvents calls keep the
    ''' form responsive and repainting while it works.
    ''' </summary>
    Sub New()
        ' GetFilterFileName's result is the default input; the two check boxes below can replace
        ' it, and CA is tested after SL so its file wins when both are checked.
        FilterFile = GetFilterFileName(FilterFile)

        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            ' filter file is smart_list load file
            FilterFile = "Smart_List_Test.txt"
            ' Forcing FilterNumber to 1 sends the smart-list load through the counting branch
            ' below, so this file's own length is measured.
            FilterNumber = 1
        End If
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            ' Read as stage 1 input even though the name follows the lotto_filter{n} pattern,
            ' because FilterNumber is set to 1 on the next line.
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If

        My.Application.DoEvents()
        frmSYDEDEX.lblFilterName.Text = "(Reversed Numbers)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"

        ' First stage: DbCount counts the chosen file and leaves the result in CountTotal, which
        ' then sizes the arrays and the progress bar; lblDT shows it so the following stages can
        ' read it back.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            Call DbCount(FilterFile)
            FileLength = CountTotal

            frmSYDEDEX.lblDT.Text = FileLength
        End If
        If FilterNumber > 1 Then
            ' Later stages read the previous stage's output, so FilterNumber 3 reads
            ' lotto_filter2.txt and writes lotto_filter3.txt; the line count comes from lblDT,
            ' which the previous stage left at its surviving count.
            FilterFile = String.Format("lotto_filter{0}.txt", FilterNumber - 1)
            FileLength = frmSYDEDEX.lblDT.Text
        End If
        ' A value below 1 counts the input in the first branch, as stage 1 does.
        If FilterNumber < 1 Then FilterNumber = 1
        ' Set True by the first matching line; decides at the end whether FilterNumber moves on to
        ' the next stage.
        Next_File = False
        ' Output name for this stage, e.g. lotto_filter1.txt when FilterNumber is 1.
        FilterFileSave = String.Format("lotto_filter{0}.txt", FilterNumber)
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        SALoad = True

        ' Removes an old copy of this stage's output under Database/Filters before the run, except
        ' in smart-list mode and in test mode, where the file is left as it is.
        FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)
        'if filter is to be loaded from smart_list then leave else delete
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Test_Mode Then
                'don't delete filter file in test mode
            Else
                If IO.File.Exists(FileDel) = True Then
                    IO.File.Delete(FileDel)
                End If
            End If
        End If

        'delete results file if TestMode is running
        If Test_Mode = True Then
            ' Test mode appends to this file and the Failed one below on every line, so both are
            ' removed here to hold only this run's records.
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter2.txt"
            If IO.File.Exists(FileDel) = True Then
                IO.File.Delete(FileDel)
            End If
        End If
        If Test_Mode = True Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter2.txt"
            If IO.File.Exists(FileDel) = True Then
                IO.File.Delete(FileDel)
            End If
        End If

        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            ' Same reason for the check-answers file: one count per input line is appended to it
            ' further down.
            FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter2.txt"
            If IO.File.Exists(FileDel) = True Then
                IO.File.Delete(FileDel)
            End If
        End If

        ' Rule flags for one candidate line; slots 1 to 34 are used and reset after each line, and
        ' the other slots stay 0.
        Dim s(0 To 100) As Int32
        ' Each pair loop below steps its counter over 51 values and adds at most one entry per
        ' value, so at most slots 1 to 51 of these arrays are filled.
        Dim Pairs2(0 To 151) As Integer
        Dim Pairs3(0 To 151) As Integer
        Dim Pairs4(0 To 151) As Integer
        Dim Pairs1(0 To 151) As Integer
        Dim Pairs5(0 To 151) As Integer
        ' Index 0 is unused and lines are stored from 1, so the input must have no more lines than
        ' FileLength.
        Dim Line(0 To FileLength) As String
        ' Filled from index ResultsSave + 1 upward; ResultsSave is not reset here, so it starts
        ' from the value it had on entry.
        Dim Result(0 To FileLength) As String
        My.Application.DoEvents()
        frmSYDEDEX.Label5.Text = "Running Filter..."
        My.Application.DoEvents()
        i = 0

        If Test_Mode = True Then
            ' Test mode reads this fixed list in place of the file chosen above; FileLength,
            ' already set, is left as it was.
            FilterFile = "Smart_List--(Test).txt"
        End If
        Using objReader As StreamReader = New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" _
            & FilterFile)

            ' Peek returns -1 at end of stream, so the loop also reads a last line that has no
            ' line break.
            Do While objReader.Peek() >= 0
                ' Both passes run once per input line, before that line is read; the two counters
                ' start at 1, so they end at one more than the number of lines read.
                If Test_Mode = True Then
                    TestModeiCount += 1
                    TestModeiCount_T += 1
                    Dim firstPass As New Last15
                    firstPass.Last15WithSingles()
                    Dim secondPass As New Last15SecondPass
                    secondPass.Last15WithSingles_Second_Pass()
                End If

                i += 1

                ' The whole line is kept in Line(i), but the rules below read only the split
                ' fields.
                Line(i) = objReader.ReadLine()

                ' Fields are two characters wide at positions 1, 4, 7, 10, 13 and 16, so "05 12 23
                ' 34 41 49" gives "05" to "49"; slots 0 and 7 stay Nothing, and a short line gives
                ' empty fields that Val reads as 0.
                Dim FirstLineArray(0 To 7) As String
                FirstLineArray(6) = Mid$(Line(i), 16, 2)
                FirstLineArray(5) = Mid$(Line(i), 13, 2)
                FirstLineArray(4) = Mid$(Line(i), 10, 2)
                FirstLineArray(3) = Mid$(Line(i), 7, 2)
                FirstLineArray(2) = Mid$(Line(i), 4, 2)
                FirstLineArray(1) = Mid$(Line(i), 1, 2)

                ' Tens digit of each field as text; for "05" this is "0".
                Dim OriginalFirstLineArray(0 To 7) As String
                OriginalFirstLineArray(1) = Mid$(FirstLineArray(1), 1, 1)
                OriginalFirstLineArray(2) = Mid$(FirstLineArray(2), 1, 1)
                OriginalFirstLineArray(3) = Mid$(FirstLineArray(3), 1, 1)
                OriginalFirstLineArray(4) = Mid$(FirstLineArray(4), 1, 1)
                OriginalFirstLineArray(5) = Mid$(FirstLineArray(5), 1, 1)
                OriginalFirstLineArray(6) = Mid$(FirstLineArray(6), 1, 1)

                ' Units digit of each field as text; for "05" this is "5". Joining units then
                ' tens, as the rules below do, gives the reversed number, so 23 becomes 32.
                Dim ReversedFirstLineArray(0 To 7) As String
                ReversedFirstLineArray(1) = Mid$(FirstLineArray(1), 2, 1)
                ReversedFirstLineArray(2) = Mid$(FirstLineArray(2), 2, 1)
                ReversedFirstLineArray(3) = Mid$(FirstLineArray(3), 2, 1)
                ReversedFirstLineArray(4) = Mid$(FirstLineArray(4), 2, 1)
                ReversedFirstLineArray(5) = Mid$(FirstLineArray(5), 2, 1)
                ReversedFirstLineArray(6) = Mid$(FirstLineArray(6), 2, 1)

                'Reversed Numbers
                x = 1
                ' Rules 1 and 2 scan the first five numbers. For 12, rule 1 compares the joined
                ' reversal 21 with 12, so s(1) stays 0; a number on the first list sets the flag
                ' back to 0 instead of just skipping it.
                Do Until x = 5 + 1
                    Select Case Val(FirstLineArray(x))
                        Case 11, 16, 21, 22, 33, 35, 44, 50, 55, 66 : s(1) = 0
                        Case Is >= 10
                            If (Val(ReversedFirstLineArray(x)) & Val(OriginalFirstLineArray(x))) = Val(FirstLineArray(x)) Then s(1) = 1
                    End Select
                    ' Rule 2 fires when a number equals its position times the absolute value of
                    ' FirstLastA(3); with FirstLastA(3) = 7, a second number of 14 sets it.
                    Select Case Val(FirstLineArray(x))
                        Case 3, 4, 9, 11, 12, 22, 33, 44, 55, 66 : s(2) = 0
                        Case Else
                            If Math.Abs(Val(FirstLastA(3))) * x = Val(FirstLineArray(x)) Then s(2) = 1
                    End Select

                    ' Once both flags are 1 the scan stops, so later numbers on the exclusion
                    ' lists cannot clear them.
                    If s(1) <> 0 And s(2) <> 0 Then Exit Do
                    x += 1
                Loop

                ' Rules 3 to 7 each fire only when a BothLastA entry and the matching candidate
                ' number are both under their limits; BothLastA(5) = 45 with a fifth number of 38
                ' sets s(3).
                If Val(BothLastA(5)) < 49 Then
                    If Val(FirstLineArray(5)) < 40 Then
                        s(3) = 1
                    End If
                End If
                If Val(BothLastA(4)) < 30 Then
                    If Val(FirstLineArray(4)) < 30 Then
                        s(4) = 1
                    End If
                End If
                If Val(BothLastA(3)) < 20 Then
                    If Val(FirstLineArray(3)) < 20 Then
                        s(5) = 1
                    End If
                End If
                ' Rule 6 uses the same pair of values as rule 5 with lower limits, so any line
                ' that sets s(6) also sets s(5).
                If Val(BothLastA(3)) < 10 Then
                    If Val(FirstLineArray(3)) < 10 Then
                        s(6) = 1
                    End If
                End If
                ' Rule 7 tests BothLastA(4) against 29 but the fourth number against 20.
                If Val(BothLastA(4)) < 29 Then
                    If Val(FirstLineArray(4)) < 20 Then
                        s(7) = 1
                    End If
                End If

                ' Digit sum of the first number: "23" gives 2 + 3 = 5, so rule 8 looks for 15
                ' among the first four numbers.
                Dim SLA1 As Integer = Math.Abs(CInt(Val(ReversedFirstLineArray(1)) + Val(OriginalFirstLineArray(1))))
                ' Joins two shared values as text, then converts to Integer: 3 and 7 give 37, so
                ' rule 9 looks for 47; a leading 0 drops out, so 0 and 7 give 7.
                Dim SLA1p2 As Integer = Val(SecondLastA(1)) & Val(FirstLastA(1))

                ' Rules 8 to 11 check only the first four numbers.
                x = 1
                Do Until x = 4 + 1
                    If Math.Abs(SLA1 + 10) = Val(FirstLineArray(x)) Then s(8) = 1
                    If Math.Abs(SLA1p2 + 10) = Val(FirstLineArray(x)) Then s(9) = 1
                    ' Rule 10 fires when the quotient of BothLastA(2) by BothLastA(1), for example
                    ' 45 \ 9 = 5, equals one of the first four numbers.
                    If Math.Abs(CInt(Val(BothLastA(2))) \ CInt(Val(BothLastA(1)))) = Val(FirstLineArray(x)) Then s(10) = 1
                    ' The candidate's first number is the divisor, so a first number that reads as
                    ' 0 (a blank or short line) skips this rule. BothLastA(1) in the line above is
                    ' the latest draw's first number. \ is integer division, so 45 \ 7 gives 6.
                    If CInt(Val(FirstLineArray(1))) <> 0 AndAlso Math.Abs(CInt(Val(BothLastA(5))) \ CInt(Val(FirstLineArray(1)))) = Val(FirstLineArray(x)) Then s(11) = 1
                    x += 1
                Loop

                ' Rules 12 to 16 share one pattern. BothLastA entries of 10 or less, or equal to
                ' 11, 22, 33, 44 or 55, are skipped. Each other entry builds a pair from
                ' SecondLastA and FirstLastA at index xx, which is reset to 0 here and raised once
                ' per accepted entry rather than following x. Each candidate number equal to that
                ' pair adds one to the count, and at 6 the count is capped and the loop stops.
                xx = 0
                xc = 0
                x = 1
                Do Until x = 50 + 1
                    Select Case Val(BothLastA(x))
                        Case Is <= 10, 11, 22, 33, 44, 55
                        Case Else
                            xx += 1
                            xc += 1
                            Pairs1(xc) = Val(SecondLastA(xx)) & Val(FirstLastA(xx))
                            If Val(FirstLineArray(1)) = Pairs1(xc) Then s(12) += 1
                            If Val(FirstLineArray(2)) = Pairs1(xc) Then s(12) += 1
                            If Val(FirstLineArray(3)) = Pairs1(xc) Then s(12) += 1
                            If Val(FirstLineArray(4)) = Pairs1(xc) Then s(12) += 1
                            If Val(FirstLineArray(5)) = Pairs1(xc) Then s(12) += 1
                            If s(12) > 5 Then
                                s(12) = 6
                                Exit Do
                            End If
                    End Select
                    x += 1
                Loop

                ' Covers BothLastA entries 50 to 100 for rule 13; xx starts again at 0, so the
                ' pairs are read again from index 1 of SecondLastA and FirstLastA.
                xx = 0
                xc = 0
                x = 50
                Do Until x = 100 + 1
                    Select Case Val(BothLastA(x))
                        Case Is <= 10, 11, 22, 33, 44, 55
                        Case Else
                            xx += 1
                            xc += 1
                            Pairs2(xc) = Val(SecondLastA(xx)) & Val(FirstLastA(xx))
                            If Val(FirstLineArray(1)) = Pairs2(xc) Then s(13) += 1
                            If Val(FirstLineArray(2)) = Pairs2(xc) Then s(13) += 1
                            If Val(FirstLineArray(3)) = Pairs2(xc) Then s(13) += 1
                            If Val(FirstLineArray(4)) = Pairs2(xc) Then s(13) += 1
                            If Val(FirstLineArray(5)) = Pairs2(xc) Then s(13) += 1
                            If s(13) > 5 Then
                                s(13) = 6
                                Exit Do
                            End If
                    End Select
                    x += 1
                Loop

                ' Rules 14 to 16 only count when an earlier range has already reached 6; otherwise
                ' their flags stay 0 and their checks pass.
                xx = 0
                xc = 0
                x = 100
                Do Until x = 150 + 1
                    If s(12) > 5 Or s(13) > 5 Then
                        Select Case Val(BothLastA(x))
                            Case Is <= 10, 11, 22, 33, 44, 55
                            Case Else
                                xx += 1
                                xc += 1
                                Pairs3(xc) = Val(SecondLastA(xx)) & Val(FirstLastA(xx))
                                If Val(FirstLineArray(1)) = Pairs3(xc) Then s(14) += 1
                                If Val(FirstLineArray(2)) = Pairs3(xc) Then s(14) += 1
                                If Val(FirstLineArray(3)) = Pairs3(xc) Then s(14) += 1
                                If Val(FirstLineArray(4)) = Pairs3(xc) Then s(14) += 1
                                If Val(FirstLineArray(5)) = Pairs3(xc) Then s(14) += 1
                                If s(14) > 5 Then
                                    s(14) = 6
                                    Exit Do
                                End If
                        End Select
                    End If
                    x += 1
                Loop

                xx = 0
                xc = 0
                x = 150
                Do Until x = 200 + 1
                    If s(12) > 5 Or s(13) > 5 Or s(14) > 5 Then
                        Select Case Val(BothLastA(x))
                            Case Is <= 10, 11, 22, 33, 44, 55
                            Case Else
                                xx += 1
                                xc += 1
                                Pairs4(xc) = Val(SecondLastA(xx)) & Val(FirstLastA(xx))
                                If Val(FirstLineArray(1)) = Pairs4(xc) Then s(15) += 1
                                If Val(FirstLineArray(2)) = Pairs4(xc) Then s(15) += 1
                                If Val(FirstLineArray(3)) = Pairs4(xc) Then s(15) += 1
                                If Val(FirstLineArray(4)) = Pairs4(xc) Then s(15) += 1
                                If Val(FirstLineArray(5)) = Pairs4(xc) Then s(15) += 1
                                If s(15) > 5 Then
                                    s(15) = 6
                                    Exit Do
                                End If
                        End Select
                    End If
                    x += 1
                Loop

                xx = 0
                xc = 0
                x = 200
                Do Until x = 250 + 1
                    If s(12) > 5 Or s(13) > 5 Or s(14) > 5 Or s(15) > 5 Then
                        Select Case Val(BothLastA(x))
                            Case Is <= 10, 11, 22, 33, 44, 55
                            Case Else
                                xx += 1
                                xc += 1
                                Pairs5(xc) = Val(SecondLastA(xx)) & Val(FirstLastA(xx))
                                If Val(FirstLineArray(1)) = Pairs5(xc) Then s(16) += 1
                                If Val(FirstLineArray(2)) = Pairs5(xc) Then s(16) += 1
                                If Val(FirstLineArray(3)) = Pairs5(xc) Then s(16) += 1
                                If Val(FirstLineArray(4)) = Pairs5(xc) Then s(16) += 1
                                If Val(FirstLineArray(5)) = Pairs5(xc) Then s(16) += 1
                                If s(16) > 5 Then
                                    s(16) = 6
                                    Exit Do
                                End If
                        End Select
                    End If
                    x += 1
                Loop

                ' Joins the units digit of the fourth number with SecondLastA(4): a fourth number
                ' of 34 and SecondLastA(4) = 7 give 47. Rule 17 fires when that value, unless it
                ' is a double from 11 to 66, equals the second, third or fourth number.
                Dim SLA4p2Bp1 As Integer = Val(ReversedFirstLineArray(4)) & Val(SecondLastA(4))

                If SLA4p2Bp1 <> 11 Then
                    If SLA4p2Bp1 <> 22 Then
                        If SLA4p2Bp1 <> 33 Then
                            If SLA4p2Bp1 <> 44 Then
                                If SLA4p2Bp1 <> 55 Then
                                    If SLA4p2Bp1 <> 66 Then
                                        Dim SecLasp2Bp1 As String = SLA4p2Bp1
                                        ' This is a string comparison against numbers with no
                                        ' leading zero, so the pair is taken from the Integer
                                        ' above: a units digit of 0 gives "7", not "07".
                                        If SecLasp2Bp1 = CStr(CInt(Val(FirstLineArray(2)))) _
                                            Or SecLasp2Bp1 = CStr(CInt(Val(FirstLineArray(3)))) _
                                            Or SecLasp2Bp1 = CStr(CInt(Val(FirstLineArray(4)))) _
                                            Then
                                            s(17) = 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                ' The cross checks run only when none of the pair counts reached 6.
                If s(12) <= 5 Then
                    If s(13) <= 5 Then
                        If s(14) <= 5 Then
                            If s(15) <= 5 Then
                                If s(16) <= 5 Then
                                    ' cross "4" number checks
                                    If Val(FirstLineArray(2)) <> 11 Then
                                        If Val(FirstLineArray(2)) <> 44 Then
                                            ' Rule 18 fires when the units digit of the second
                                            ' number equals the first number, e.g. a second number
                                            ' of 15 with a first number of 05.
                                            If Val(OriginalFirstLineArray(2)) < 10 Then
                                                If Val(ReversedFirstLineArray(2)) = Val(FirstLineArray(1)) Then s(18) = 1
                                            End If
                                            If Val(OriginalFirstLineArray(2)) > 10 Then
                                                If Val(OriginalFirstLineArray(1)) = Val(FirstLineArray(1)) Then s(19) = 1
                                            End If
                                        End If
                                    End If

                                End If
                            End If
                        End If
                    End If
                End If

                ' Rules 20 to 24 compare the fields as values, so "05" and "5 " count as equal.
                If Val(FirstLineArray(1)) = Val(FirstLineArray(3)) Then s(20) = 1

                If Val(FirstLineArray(2)) = Val(FirstLineArray(3)) Then s(21) = 1

                If Val(FirstLineArray(3)) = Val(FirstLineArray(5)) Then s(22) = 1

                If Val(FirstLineArray(3)) = Val(FirstLineArray(4)) Then s(23) = 1

                If Val(FirstLineArray(4)) = Val(FirstLineArray(5)) Then s(24) = 1


                ' Rules 25 to 34 test each of the first five numbers against a derived two-digit
                ' value. Joining text and then converting with CInt drops a leading 0, so the
                ' field "40" reverses to "04" and is compared as 4.
                x = 1
                Do Until x = 5 + 1
                    ' Reversal of the first number: 12 gives 21, and rule 25 fires if 21 is among
                    ' the first five numbers; the listed doubles are never compared.
                    If CInt(Val(ReversedFirstLineArray(1)) & Val(OriginalFirstLineArray(1))) <> 11 Then
                        If CInt(Val(ReversedFirstLineArray(1)) & Val(OriginalFirstLineArray(1))) <> 22 Then
                            If CInt(Val(ReversedFirstLineArray(1)) & Val(OriginalFirstLineArray(1))) <> 44 Then
                                If CInt(Val(ReversedFirstLineArray(1)) & Val(OriginalFirstLineArray(1))) <> 55 Then
                                    If CInt(Val(ReversedFirstLineArray(1)) & Val(OriginalFirstLineArray(1))) <> 66 Then
                                        If CInt(Val(ReversedFirstLineArray(1)) & Val(OriginalFirstLineArray(1))) = Val(FirstLineArray(x)) Then s(25) = 1
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Rules 26 to 28 apply the same reversal test to the second, fourth and fifth
                    ' numbers.
                    If CInt(Val(ReversedFirstLineArray(2)) & Val(OriginalFirstLineArray(2))) <> 11 Then
                        If CInt(Val(ReversedFirstLineArray(2)) & Val(OriginalFirstLineArray(2))) <> 22 Then
                            If CInt(Val(ReversedFirstLineArray(2)) & Val(OriginalFirstLineArray(2))) <> 33 Then
                                If CInt(Val(ReversedFirstLineArray(2)) & Val(OriginalFirstLineArray(2))) <> 44 Then
                                    If CInt(Val(ReversedFirstLineArray(2)) & Val(OriginalFirstLineArray(2))) <> 55 Then
                                        If CInt(Val(ReversedFirstLineArray(2)) & Val(OriginalFirstLineArray(2))) <> 66 Then
                                            If CInt(Val(ReversedFirstLineArray(2)) & Val(OriginalFirstLineArray(2))) = Val(FirstLineArray(x)) Then s(26) = 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    If CInt(Val(ReversedFirstLineArray(4)) & Val(OriginalFirstLineArray(4))) <> 11 Then
                        If CInt(Val(ReversedFirstLineArray(4)) & Val(OriginalFirstLineArray(4))) <> 22 Then
                            If CInt(Val(ReversedFirstLineArray(4)) & Val(OriginalFirstLineArray(4))) <> 33 Then
                                If CInt(Val(ReversedFirstLineArray(4)) & Val(OriginalFirstLineArray(4))) <> 44 Then
                                    If CInt(Val(ReversedFirstLineArray(4)) & Val(OriginalFirstLineArray(4))) <> 55 Then
                                        If CInt(Val(ReversedFirstLineArray(4)) & Val(OriginalFirstLineArray(4))) <> 66 Then
                                            If CInt(Val(ReversedFirstLineArray(4)) & Val(OriginalFirstLineArray(4))) = Val(FirstLineArray(x)) Then s(27) = 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    If CInt(Val(ReversedFirstLineArray(5)) & Val(OriginalFirstLineArray(5))) <> 11 Then
                        If CInt(Val(ReversedFirstLineArray(5)) & Val(OriginalFirstLineArray(5))) <> 22 Then
                            If CInt(Val(ReversedFirstLineArray(5)) & Val(OriginalFirstLineArray(5))) <> 33 Then
                                If CInt(Val(ReversedFirstLineArray(5)) & Val(OriginalFirstLineArray(5))) <> 44 Then
                                    If CInt(Val(ReversedFirstLineArray(5)) & Val(OriginalFirstLineArray(5))) <> 55 Then
                                        If CInt(Val(ReversedFirstLineArray(5)) & Val(OriginalFirstLineArray(5))) <> 66 Then
                                            If CInt(Val(ReversedFirstLineArray(5)) & Val(OriginalFirstLineArray(5))) = Val(FirstLineArray(x)) Then s(28) = 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Rules 29 and 30 use pairs built from SecondLastA and FirstLastA at indexes 3
                    ' and 5, with the doubles excluded in the same way.
                    If CInt(Val(SecondLastA(3)) & Val(FirstLastA(3))) <> 11 Then
                        If CInt(Val(SecondLastA(3)) & Val(FirstLastA(3))) <> 22 Then ' for below line: code is different to line above 
                            If Not CInt(Val(SecondLastA(3)) & Val(FirstLastA(3))) = 33 Then
                                If Not CInt(Val(SecondLastA(3)) & Val(FirstLastA(3))) = 44 Then
                                    If CInt(Val(SecondLastA(3)) & Val(FirstLastA(3))) <> 55 Then
                                        If CInt(Val(SecondLastA(3)) & Val(FirstLastA(3))) <> 66 Then
                                            If CInt(Val(SecondLastA(3)) & Val(FirstLastA(3))) = Val(FirstLineArray(x)) Then s(29) = 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    If CInt(Val(SecondLastA(5)) & Val(FirstLastA(5))) <> 11 Then
                        If CInt(Val(SecondLastA(5)) & Val(FirstLastA(5))) <> 22 Then
                            If CInt(Val(SecondLastA(5)) & Val(FirstLastA(5))) <> 33 Then
                                If CInt(Val(SecondLastA(5)) & Val(FirstLastA(5))) <> 44 Then
                                    If CInt(Val(SecondLastA(5)) & Val(FirstLastA(5))) <> 55 Then
                                        If CInt(Val(SecondLastA(5)) & Val(FirstLastA(5))) <> 66 Then
                                            If CInt(Val(SecondLastA(5)) & Val(FirstLastA(5))) = Val(FirstLineArray(x)) Then s(30) = 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Rule 31 joins the tens digits of the fifth and first numbers: 41 and 05 give
                    ' 40.
                    If CInt(Val(OriginalFirstLineArray(5)) & Val(OriginalFirstLineArray(1))) = Val(FirstLineArray(x)) Then s(31) = 1

                    ' Rules 32 to 34 join two FirstLastA values each, with no exclusion list.
                    If CInt(Val(FirstLastA(5)) & Val(FirstLastA(1))) = Val(FirstLineArray(x)) Then s(32) = 1

                    If CInt(Val(FirstLastA(5)) & Val(FirstLastA(3))) = Val(FirstLineArray(x)) Then s(33) = 1

                    If CInt(Val(FirstLastA(15)) & Val(FirstLastA(12))) = Val(FirstLineArray(x)) Then s(34) = 1

                    x += 1
                Loop

                ' Save1(n) is True when rule n did not fire, so the count below is the number of
                ' rules the line passes, from 0 to 34.
                Save1(1) = (s(1) = 0)
                Save1(2) = (s(2) = 0)
                Save1(3) = (s(3) = 0)
                Save1(4) = (s(4) = 0)
                Save1(5) = (s(5) = 0)
                Save1(6) = (s(6) = 0)
                Save1(7) = (s(7) = 0)
                Save1(8) = (s(8) = 0)
                Save1(9) = (s(9) = 0)
                Save1(10) = (s(10) = 0)
                Save1(11) = (s(11) = 0)
                Save1(12) = (s(12) <= 5)
                Save1(13) = (s(13) <= 5)
                Save1(14) = (s(14) <= 5)
                Save1(15) = (s(15) <= 5)
                Save1(16) = (s(16) <= 5)
                Save1(17) = (s(17) = 0)
                Save1(18) = (s(18) = 0)
                Save1(19) = (s(19) = 0)
                Save1(20) = (s(20) = 0)
                Save1(21) = (s(21) = 0)
                Save1(22) = (s(22) = 0)
                Save1(23) = (s(23) = 0)
                Save1(24) = (s(24) = 0)
                Save1(25) = (s(25) = 0)
                Save1(26) = (s(26) = 0)
                Save1(27) = (s(27) = 0)
                Save1(28) = (s(28) = 0)
                Save1(29) = (s(29) = 0)
                Save1(30) = (s(30) = 0)
                Save1(31) = (s(31) = 0)
                Save1(32) = (s(32) = 0)
                Save1(33) = (s(33) = 0)
                Save1(34) = (s(34) = 0)

                ' Skip_Total is cleared after each line, so for every line after the first it
                ' starts at 0; the first line starts from its value on entry.
                x = 1
                Do Until x = 34 + 1
                    If Save1(x) = True Then
                        Skip_Total += 1
                    End If
                    x += 1
                Loop

                ' In check-answers mode each line's count is appended as its own record to the
                ' file that was removed at the start.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim Path As String
                    Path = My.Application.Info.DirectoryPath & "/Database/Answers/Filter2.txt" 'append numbers to file in Answers directory
                    Dim objWriter As New System.IO.StreamWriter(Path, True)
                    objWriter.Write(CStr(Skip_Total) & " " & vbCrLf)
                    objWriter.Close()
                End If

                ' The counter has just left the loop above, so this always stores 35.
                FilterN(2) = x
                'Write test mode files
                If Test_Mode = True Then
                    ' Writes one record per failed rule: the count, the five numbers, the rule
                    ' index and the five pair counts. The writer is opened and closed for each
                    ' record.
                    x = 1
                    Do Until x = 34 + 1
                        If Save1(x) = False Then
                            Dim Path As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter2.txt"
                            Dim objWriter As New System.IO.StreamWriter(Path, True)
                            objWriter.Write(Skip_Total & " " & FirstLineArray(1) & " " & FirstLineArray(2) & " " & FirstLineArray(3) _
                                    & " " & FirstLineArray(4) & " " & FirstLineArray(5) & " " & x & " " & s(12) & " " & s(13) & " " & s(14) & " " _
                                      & s(15) & "  " & s(16) & vbCrLf)
                            objWriter.Close()
                        End If
                        x += 1
                    Loop
                    ' Then one summary record per line, holding the count and the five numbers.
                    Dim Path2 As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter2.txt"
                    Dim objWriter2 As New System.IO.StreamWriter(Path2, True) 'append numbers to file two for TestMode
                    objWriter2.Write(CStr(Skip_Total) & "   " & FirstLineArray(1) _
                                     & " " & FirstLineArray(2) & " " & FirstLineArray(3) & " " & FirstLineArray(4) _
                                     & " " & FirstLineArray(5) & vbCrLf)
                    My.Application.DoEvents()
                    objWriter2.Close()
                End If

                ' Smart-list mode without AutoSetA shows the count in a message box for every
                ' line, and each box blocks until it is closed; otherwise the count is left in
                ' SATM(2) and ASAF is set.
                If Not AutoSetA And frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else
                    SATM(2) = CStr(Skip_Total)
                    ASAF = True
                End If

                ' Inclusive range read from the two text boxes on every line: with 28 and 32 in
                ' the boxes, a count of 30 keeps the line and 33 drops it.
                If Skip_Total >= CInt(SetAnswers.sAF2.Text) _
                                And Skip_Total <= CInt(SetAnswers.sAF2b.Text) Then

                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match"
                    ResultsSave += 1
                    ' Stored as the six fields joined by single spaces, which becomes the record
                    ' format of the output file.
                    Result(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", FirstLineArray(1), FirstLineArray(2), FirstLineArray(3), FirstLineArray(4), FirstLineArray(5), FirstLineArray(6))
                    With frmSYDEDEX
                        .Ft += 1
                        .lblFT.Text = .Ft
                    End With
                Else
                    Fnm += 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        ' lblDT loses one for each line that fails, so after a run that keeps a
                        ' line it holds the surviving count. A later filter reads that label back
                        ' as FileLength to size its arrays.
                        .lblDT.Text = Val(.lblDT.Text) - 1
                    End With
                End If

                ' Most rules above only set flags to 1 or add to them, so without this reset one
                ' line's hits would carry into the next line's count.
                x = 1
                Do Until x = 34 + 1
                    Save1(x) = False
                    s(x) = 0
                    TestModeAF(x) = 0
                    x += 1
                Loop
                Skip_Total = 0
                Skip_Total_TM = 0
                SavePlace += 1

                ' Value is the number of lines read so far; WinForms throws when Value exceeds
                ' Maximum, so i must stay within FileLength.
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = i
                End With
                ' The number labels and the time estimate refresh only every 60 lines, which
                ' limits UI work during long runs.
                If SavePlace >= 60 Then
                    My.Application.DoEvents()

                    With frmSYDEDEX
                        .lblB1.Text = FirstLineArray(1)
                        .lblB2.Text = FirstLineArray(2)
                        .lblB3.Text = FirstLineArray(3)
                        .lblB4.Text = FirstLineArray(4)
                        .lblB5.Text = FirstLineArray(5)
                        .lblB6.Text = FirstLineArray(6)
                    End With
                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If
            Loop 'filter file
        End Using
        'Save finished list files

        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked _
            And frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then 'save
            ' The writer appends, so the output gets one line per kept candidate from Result(1) to
            ' Result(ResultsSave).
            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Saving Results..."
            Dim objWriter As New System.IO.StreamWriter(mdlPublic.Path & FilterFileSave, True)
            For x = 1 To ResultsSave
                objWriter.WriteLine(Result(x))
                With frmSYDEDEX.PBarMain
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                End With

                ' Each entry is cleared once written.
                Result(x) = Nothing

                My.Application.DoEvents() 'This statement allows the system to do other tasks. Do not add (avoid) DoEvents() on static lines like PBarMain.
            Next
            objWriter.Close()

        End If
        My.Application.DoEvents() 'This statement allows the system to do other tasks. Do not add (avoid) DoEvents() on static lines like PBarMain.
        ' The filter number only advances when at least one line matched. If none matched, the
        ' next run reuses the same number and reads the same input file, so lblDT is put back to
        ' that file's count.
        If Next_File = True Then FilterNumber += 1 Else frmSYDEDEX.lblDT.Text = FileLength

        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."

        ' Drops the references to the large arrays before control returns to the form.
        Line = Nothing
        Result = Nothing
        s = Nothing
        Pairs1 = Nothing


        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Hands control to the form's start handler, passing no sender and empty event
            ' arguments.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
            My.Application.DoEvents() 'This statement allows the system to do other tasks. Do not add (avoid) DoEvents() on static lines like PBarMain.
        End With
        ' FileClose with no arguments closes every file opened through the Visual Basic FileOpen
        ' functions; the StreamWriters above are closed separately.
        FileClose()

    End Sub


End Class
End Namespace
