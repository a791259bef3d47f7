' Runs one stage of a chain of number-line filters, all inside the constructor: it reads a file of
' six-number lines, scores the first five numbers of each line against 24 checks built from the
' shared arrays FirstLastA, SecondLastA and BothLastA, and keeps the line when that score falls
' inside the range typed into SetAnswers.sAF23 and sAF23b. Kept lines are appended to
' lotto_filter{FilterNumber}.txt, and FilterNumber moves up so the next stage reads that file.
' Stages share their state through module fields (FilterNumber, FileLength, ResultsSave,
' Skip_Total) and through the line count shown in frmSYDEDEX.lblDT. The SL box shows each score in
' a message box instead of saving, CA appends each score to an answers file, and Test_Mode reads a
' fixed test list and logs every check. The stage ends by calling the form's start handler
' directly.
Imports System.IO
Imports CodeVendor.Controls

Namespace Filters
''' <summary>
''' Has no members of its own; constructing an instance runs the whole stage and reports only
''' through shared fields, form controls and files.
''' </summary>
Public Class Filter23
    ''' <summary>
    ''' Blocks until every line is scored and saved, and until the start handler called at the end
    ''' returns, since that call is made from inside this constructor.
    ''' </summary>
    Public Sub New()
        ' Each check box below replaces the file name from GetFilterFileName; CA is tested after
        ' SL, so with both boxes checked lotto_filter30.txt wins. Both set FilterNumber to 1,
        ' which selects the counting branch below.
        FilterFile = GetFilterFileName(FilterFile)
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If

        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If
        '########################################################################
        'Setup Filter.
        Dim Save(1000) As Integer, I(1000) As Integer, J(1000) As Integer, Sp1(1000) As Integer
        Dim P(70), S(70) As String
        Dim Sp2(70) As Integer, Sp3(70) As Integer
        Dim Sp4(70) As Integer, Sp5(70) As Integer, Sp6(70) As Integer, Sp7(70) As Integer
        Dim Sp8(70) As Integer, Sp9(70) As Integer, Sp10(70) As Integer, Sp11(70) As Integer, Sp12(70) As Integer
        Dim Sp13(70) As Integer, Sp14(70) As Integer, Sp15(70) As Integer, Sp16(70) As Integer, Sp17(70) As Integer
        Dim Sp18(70) As Integer, Sp19(70) As Integer, Sp20(70) As Integer, Sp21(70) As Integer
        Dim Sp22(70) As Integer, Sp23(70) As Integer, Sp24(70) As Integer, Sp25(70) As Integer, Sp26(70) As Integer
        Dim Sp27(70) As Integer, Sp28(70) As Integer, Sp29(70) As Integer, Sp30(70) As Integer
        Dim Sp31(70) As Integer, Sp32(70) As Integer, Sp33(70) As Integer, Sp34(70) As Integer, Sp35(70) As Integer
        Dim Sp36(70) As Integer, Sp37(70) As Integer, Sp38(70) As Integer, Sp39(70) As Integer, Sp40(70) As Integer
        Dim Sp41(70) As Integer, Sp42(70) As Integer, Sp43(70) As Integer, Sp44(70) As Integer
        Dim Sp45(70) As Integer, Sp46(70) As Integer, Sp47(70) As Integer, Sp48(70) As Integer
        Dim Sp49(70) As Integer, Sp50(70) As Integer, Sp51(70) As Integer
        ' These shared counters and flags are set before any line is read; the test counters go up
        ' once for each line in test mode.
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        SALoad = True
        If FilterNumber <= 1 Then
            ' DoEvents lets the label repaint before DbCount, which runs on the UI thread and
            ' leaves its line count in CountTotal.
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength
        End If
        If FilterNumber > 1 Then
            ' Later stages read the previous stage's output, e.g. FilterNumber 4 reads
            ' lotto_filter3.txt.
            FilterFile = $"lotto_filter{FilterNumber - 1}.txt"
            ' lblDT holds the number of lines the previous stage kept, because each dropped line
            ' lowers it (a stage that kept none puts back its input's count, and that input is
            ' read here again). That count becomes the array size here, so it must not be
            ' smaller than the real line count of the file.
            FileLength = CInt(frmSYDEDEX.lblDT.Text)
        End If

        ' This clamp runs after both loading branches; a value below 1 has been counted as stage 1
        ' above, and here it only changes the output file name.
        If FilterNumber < 1 Then
            ' A negative or zero FilterNumber would otherwise produce an output name such as
            ' lotto_filter0.txt.
            FilterNumber = 1
        End If

        ' Becomes True once any line is kept, and the finishing lines use it to decide whether
        ' FilterNumber moves to the next stage.
        Next_File = False
        ' For example, stage 3 writes lotto_filter3.txt, and stage 4 then reads it through the
        ' name built above.
        FilterFileSave = $"lotto_filter{FilterNumber}.txt"
        FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
        ' The results writer below opens in append mode, so the old output is removed first; the
        ' SL and test modes skip the delete because neither writes this file.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Not Test_Mode Then
                If File.Exists(FileDel) Then
                    File.Delete(FileDel)
                End If
            End If
        End If

        ' The test-mode log and the failed-checks log are both appended to once per line, so each
        ' run deletes them first to start from empty files.
        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter23.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If


        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter23.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If

        ' The answers file gets one score appended per line, so it is cleared before the loop.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter23.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If

        frmSYDEDEX.lblFilterName.Text = "(Frontwards / Backwards)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        My.Application.DoEvents()
        ' Both arrays run from index 0 to FileLength and are filled from index 1, so they hold
        ' exactly FileLength lines; one more line would throw IndexOutOfRangeException.
        Dim FilterLine(FileLength) As String
        Dim Results(FileLength) As String
        Dim LineCount As Integer = 0
        If Test_Mode Then
            ' Test mode always reads this fixed list, whatever file the stage logic chose above.
            FilterFile = "Smart_List--(Test).txt"
        End If

        Using sr As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
            ' Peek returns -1 at end of stream, so the loop reads until the file is exhausted,
            ' including any blank lines.
            While sr.Peek() >= 0
                If Test_Mode Then
                    ' In test mode both Last15 passes run again for every line read, before that
                    ' line is scored.
                    TestModeiCount = TestModeiCount + 1
                    TestModeiCount_T = TestModeiCount_T + 1
                    Dim Last15 As New Last15
                    Last15.Last15WithSingles()
                    Dim Last15SecondPass As New Last15SecondPass
                    Last15SecondPass.Last15WithSingles_Second_Pass()
                End If
                LineCount += 1
                FilterLine(LineCount) = sr.ReadLine()
                ' Parses fixed-width two-digit fields starting at columns 1, 4, 7, 10, 13 and 16.
                ' For example, "05 12 23 34 45 06" gives Ball(1) = "05" and Ball(6) =
                ' "06". The sixth number is only copied to the results and labels; no check below
                ' scores it.
                Dim Ball(7) As String
                Ball(6) = Mid$(FilterLine(LineCount), 16, 2)
                Ball(5) = Mid$(FilterLine(LineCount), 13, 2)
                Ball(4) = Mid$(FilterLine(LineCount), 10, 2)
                Ball(3) = Mid$(FilterLine(LineCount), 7, 2)
                Ball(2) = Mid$(FilterLine(LineCount), 4, 2)
                Ball(1) = Mid$(FilterLine(LineCount), 1, 2)
                ' Splits each two-character field into its tens and units character, so "05" gives
                ' Tens "0" and Units "5".
                Dim Tens(7) As String
                Tens(6) = Mid$(Ball(6), 1, 1)
                Tens(5) = Mid$(Ball(5), 1, 1)
                Tens(4) = Mid$(Ball(4), 1, 1)
                Tens(3) = Mid$(Ball(3), 1, 1)
                Tens(2) = Mid$(Ball(2), 1, 1)
                Tens(1) = Mid$(Ball(1), 1, 1)
                Dim Units(7) As String
                Units(1) = Mid$(Ball(1), 2, 1)
                Units(2) = Mid$(Ball(2), 2, 1)
                Units(3) = Mid$(Ball(3), 2, 1)
                Units(4) = Mid$(Ball(4), 2, 1)
                Units(5) = Mid$(Ball(5), 2, 1)
                Units(6) = Mid$(Ball(6), 2, 1)
                'Last line.
                For x = 1 To 5
                    'Last line.
                    If CInt(Tens(x)) > 0 Then
                        ' Save(1) is set when a ball's nonzero tens digit equals the gap between
                        ' SecondLastA entries five apart (1 and 6 through 5 and 10), or the first
                        ' gap plus 3. Example: SecondLastA(1) "4" and SecondLastA(6) "9" give a
                        ' gap of 5, so ball "52" sets it. CInt throws on a digit field that does
                        ' not parse, ending the stage. A flag set here stays 1 for the rest of the
                        ' line.
                        If Math.Abs(Val(SecondLastA(1)) - Val(SecondLastA(6))) = Val(Tens(x)) Then Save(1) = 1
                        If Math.Abs(Val(SecondLastA(1)) - Val(SecondLastA(6))) + 3 = Val(Tens(x)) Then Save(1) = 1
                        If Math.Abs(Val(SecondLastA(2)) - Val(SecondLastA(7))) = Val(Tens(x)) Then Save(1) = 1
                        If Math.Abs(Val(SecondLastA(3)) - Val(SecondLastA(8))) = Val(Tens(x)) Then Save(1) = 1
                        If Math.Abs(Val(SecondLastA(4)) - Val(SecondLastA(9))) = Val(Tens(x)) Then Save(1) = 1
                        If Math.Abs(Val(SecondLastA(5)) - Val(SecondLastA(10))) = Val(Tens(x)) Then Save(1) = 1
                    End If
                    ' Runs only for a nonzero units digit, so ball "20" skips this block. Most
                    ' comparisons here still use the tens digit, and only the gap of entries 3 and
                    ' 8 is matched against the units digit itself. The later gaps are matched
                    ' against the units digit minus 1, so units "6" matches a gap of 5.
                    If CInt(Units(x)) <> 0 Then
                        If Math.Abs(Val(SecondLastA(1)) - Val(SecondLastA(6))) = Val(Tens(x)) Then Save(2) = 1
                        If Math.Abs(Val(SecondLastA(2)) - Val(SecondLastA(7))) = Val(Tens(x)) Then Save(2) = 1
                        If Math.Abs(Val(SecondLastA(3)) - Val(SecondLastA(8))) = Val(Units(x)) Then Save(2) = 1
                        If Math.Abs(Val(SecondLastA(4)) - Val(SecondLastA(9))) = Val(Tens(x)) Then Save(2) = 1
                        If Math.Abs(Val(SecondLastA(5)) - Val(SecondLastA(10))) = Val(Tens(x)) Then Save(2) = 1

                        If Math.Abs(Val(SecondLastA(1)) - Val(SecondLastA(6))) = Val(Tens(x)) Then Save(2) = 1
                        If Math.Abs(Val(SecondLastA(2)) - Val(SecondLastA(7))) = Val(Units(x)) - 1 Then Save(2) = 1
                        If Math.Abs(Val(SecondLastA(3)) - Val(SecondLastA(8))) = Val(Units(x)) - 1 Then Save(2) = 1
                        If Math.Abs(Val(SecondLastA(4)) - Val(SecondLastA(9))) = Val(Units(x)) - 1 Then Save(2) = 1
                        If Math.Abs(Val(SecondLastA(5)) - Val(SecondLastA(10))) = Val(Units(x)) - 1 Then Save(2) = 1
                    End If
                    ' Save(3) has no digit guard. With tens "0", two equal FirstLastA entries (a
                    ' gap of 0) set it. The second group compares the gaps of entries 3 and 8
                    ' through 5 and 10 with the units digit.
                    If Math.Abs(Val(FirstLastA(1)) - Val(FirstLastA(6))) = Val(Tens(x)) Then Save(3) = 1
                    If Math.Abs(Val(FirstLastA(2)) - Val(FirstLastA(7))) = Val(Tens(x)) Then Save(3) = 1
                    If Math.Abs(Val(FirstLastA(3)) - Val(FirstLastA(8))) = Val(Tens(x)) Then Save(3) = 1
                    If Math.Abs(Val(FirstLastA(4)) - Val(FirstLastA(9))) = Val(Tens(x)) Then Save(3) = 1
                    If Math.Abs(Val(FirstLastA(5)) - Val(FirstLastA(10))) = Val(Tens(x)) Then Save(3) = 1

                    If Math.Abs(Val(FirstLastA(1)) - Val(FirstLastA(6))) = Val(Tens(x)) Then Save(3) = 1
                    If Math.Abs(Val(FirstLastA(2)) - Val(FirstLastA(7))) = Val(Tens(x)) Then Save(3) = 1
                    If Math.Abs(Val(FirstLastA(3)) - Val(FirstLastA(8))) = Val(Units(x)) Then Save(3) = 1
                    If Math.Abs(Val(FirstLastA(4)) - Val(FirstLastA(9))) = Val(Units(x)) Then Save(3) = 1
                    If Math.Abs(Val(FirstLastA(5)) - Val(FirstLastA(10))) = Val(Units(x)) Then Save(3) = 1
                Next
                '-----------------------------------------------------------------
                'Last line.
                Sp1(1) = Val(FirstLastA(1)) & Val(FirstLastA(6))
                ' Each Sp1 value joins two Val results as text and stores the joined digits as an
                ' Integer, once in each order. FirstLastA(1) "3" and FirstLastA(6) "17" give 317
                ' and 173, and because Val drops leading zeros, "05" and "12" give 512.
                Sp1(2) = Val(FirstLastA(6)) & Val(FirstLastA(1))
                Sp1(3) = Val(FirstLastA(2)) & Val(FirstLastA(7))
                Sp1(4) = Val(FirstLastA(7)) & Val(FirstLastA(2))
                Sp1(5) = Val(FirstLastA(3)) & Val(FirstLastA(8))
                Sp1(6) = Val(FirstLastA(8)) & Val(FirstLastA(3))
                Sp1(7) = Val(FirstLastA(4)) & Val(FirstLastA(9))
                Sp1(8) = Val(FirstLastA(9)) & Val(FirstLastA(4))
                Sp1(9) = Val(FirstLastA(5)) & Val(FirstLastA(10))
                Sp1(10) = Val(FirstLastA(10)) & Val(FirstLastA(5))
                For x = 1 To 5
                    For x_Total = 1 To 10
                        ' Save(4) is set when any of balls 1 to 5 is within 3 of any of the ten
                        ' joined values, so a joined 17 matches balls 14 through 20. A three-digit
                        ' joined value can never be reached by a two-character ball.
                        If Val(Ball(x)) = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 3 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 3 Then Save(4) = 1
                    Next
                Next
                '-----------------------------------------------------------------
                'Check with lines.
                For x_Total = 1 To 10
                    Sp1(x_Total) = 0
                Next
                Sp1(1) = Val(SecondLastA(1)) & Val(SecondLastA(6))
                Sp1(2) = Val(SecondLastA(6)) & Val(SecondLastA(1))
                Sp1(3) = Val(SecondLastA(2)) & Val(SecondLastA(7))
                Sp1(4) = Val(SecondLastA(7)) & Val(SecondLastA(2))
                Sp1(5) = Val(SecondLastA(3)) & Val(SecondLastA(8))
                Sp1(6) = Val(SecondLastA(8)) & Val(SecondLastA(3))
                Sp1(7) = Val(SecondLastA(4)) & Val(SecondLastA(9))
                Sp1(8) = Val(SecondLastA(9)) & Val(SecondLastA(4))
                Sp1(9) = Val(SecondLastA(5)) & Val(SecondLastA(10))
                Sp1(10) = Val(SecondLastA(10)) & Val(SecondLastA(5))
                For x = 1 To 5
                    For x_Total = 1 To 10
                        ' This uses the same window for SecondLastA pairs but also accepts a ball
                        ' exactly 10 above the joined value; a joined 17 therefore also matches
                        ' 27.
                        If Val(Ball(x)) = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 3 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 3 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 10 Then Save(5) = 1
                    Next
                Next
                'First line.
                For x_Total = 1 To 10
                    Sp1(x_Total) = 0
                Next
                '-----------------------------------------------------------------
                'Check with lines.
                Sp1(1) = Val(FirstLastA(1)) & Val(FirstLastA(7))
                ' These pairs are six entries apart (1 and 7 through 5 and 11), so FirstLastA must
                ' have at least 11 entries. The window below also accepts a ball exactly 6 above
                ' the joined value.
                Sp1(2) = Val(FirstLastA(7)) & Val(FirstLastA(1))
                Sp1(3) = Val(FirstLastA(2)) & Val(FirstLastA(8))
                Sp1(4) = Val(FirstLastA(8)) & Val(FirstLastA(2))
                Sp1(5) = Val(FirstLastA(3)) & Val(FirstLastA(9))
                Sp1(6) = Val(FirstLastA(9)) & Val(FirstLastA(3))
                Sp1(7) = Val(FirstLastA(4)) & Val(FirstLastA(10))
                Sp1(8) = Val(FirstLastA(10)) & Val(FirstLastA(4))
                Sp1(9) = Val(FirstLastA(5)) & Val(FirstLastA(11))
                Sp1(10) = Val(FirstLastA(11)) & Val(FirstLastA(5))
                For x = 1 To 5
                    For x_Total = 1 To 10
                        If Val(Ball(x)) = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 3 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 6 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 3 Then Save(6) = 1
                    Next
                Next
                'End of Sp13.
                '----------------------------------------------------------------------------------
                For x_Total = 1 To 10
                    Sp1(x_Total) = 0
                Next
                'Check new line combos.
                Sp1(1) = Val(FirstLastA(6)) & Val(FirstLastA(2))
                ' Same pairing as the first block, but starting from the later entry and shifted
                ' by four (6 and 2 through 10 and 6). Checked with the plain window into Save(7).
                Sp1(2) = Val(FirstLastA(2)) & Val(FirstLastA(6))
                'End of Sp14.
                Sp1(3) = Val(FirstLastA(7)) & Val(FirstLastA(3))
                Sp1(4) = Val(FirstLastA(3)) & Val(FirstLastA(7))
                'End of Sp15.
                Sp1(5) = Val(FirstLastA(8)) & Val(FirstLastA(4))
                Sp1(6) = Val(FirstLastA(4)) & Val(FirstLastA(8))
                'End of Sp16.
                Sp1(7) = Val(FirstLastA(9)) & Val(FirstLastA(5))
                Sp1(8) = Val(FirstLastA(5)) & Val(FirstLastA(9))
                'End of Sp17.
                Sp1(9) = Val(FirstLastA(10)) & Val(FirstLastA(6))
                Sp1(10) = Val(FirstLastA(6)) & Val(FirstLastA(10))
                'End of Sp18.
                For x = 1 To 5
                    For x_Total = 1 To 10
                        If Val(Ball(x)) = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 3 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 3 Then Save(7) = 1
                    Next
                Next
                'End of Sp18.
                '----------------------------------------------------------------------------------
                For x_Total = 1 To 10
                    Sp1(x_Total) = 0
                Next

                'Check new line combos.
                Sp1(1) = Val(FirstLastA(6)) & Val(SecondLastA(2))
                ' Each pair joins a FirstLastA entry with the SecondLastA entry four places back,
                ' in both orders. The window adds an exact +8 match for Save(8).
                Sp1(2) = Val(SecondLastA(2)) & Val(FirstLastA(6))
                'End of Sp19.
                Sp1(3) = Val(FirstLastA(7)) & Val(SecondLastA(3))
                Sp1(4) = Val(SecondLastA(3)) & Val(FirstLastA(7))
                'End of Sp20.
                Sp1(5) = Val(FirstLastA(8)) & Val(SecondLastA(4))
                Sp1(6) = Val(SecondLastA(4)) & Val(FirstLastA(8))
                'End of Sp21.
                Sp1(7) = Val(FirstLastA(9)) & Val(SecondLastA(5))
                Sp1(8) = Val(SecondLastA(5)) & Val(FirstLastA(9))
                'End of Sp22.
                Sp1(9) = Val(FirstLastA(10)) & Val(SecondLastA(6))
                Sp1(10) = Val(SecondLastA(6)) & Val(FirstLastA(10))
                'End of Sp23.
                For x = 1 To 5
                    For x_Total = 1 To 10
                        If Val(Ball(x)) = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 3 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 8 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 3 Then Save(8) = 1
                    Next
                Next
                'End of Sp23.
                '----------------------------------------------------------------------------------
                For x_Total = 1 To 10
                    Sp1(x_Total) = 0
                Next

                'Check new line combos.
                Sp1(1) = Val(SecondLastA(6)) & Val(FirstLastA(2))
                ' The mirrored pairs swap the roles of the two arrays. Sp1(9) and Sp1(10) here are
                ' not each other's reverse: one joins entry 10 of both arrays and the other joins
                ' entry 6 of both.
                Sp1(2) = Val(FirstLastA(2)) & Val(SecondLastA(6))
                'End of Sp24.
                Sp1(3) = Val(SecondLastA(7)) & Val(FirstLastA(3))
                Sp1(4) = Val(FirstLastA(3)) & Val(SecondLastA(7))
                'End of Sp25.
                Sp1(5) = Val(SecondLastA(8)) & Val(FirstLastA(4))
                Sp1(6) = Val(FirstLastA(4)) & Val(SecondLastA(8))
                'End of Sp26.
                Sp1(7) = Val(SecondLastA(9)) & Val(FirstLastA(5))
                Sp1(8) = Val(FirstLastA(5)) & Val(SecondLastA(9))
                'End of Sp27.
                Sp1(9) = Val(SecondLastA(10)) & Val(FirstLastA(10))
                Sp1(10) = Val(FirstLastA(6)) & Val(SecondLastA(6))
                'End of Sp28.
                For x = 1 To 5
                    For x_Total = 1 To 10
                        If Val(Ball(x)) = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 3 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 3 Then Save(9) = 1
                    Next
                Next
                'End of Sp28.
                '----------------------------------------------------------------------------------
                For x_Total = 1 To 10
                    Sp1(x_Total) = 0
                Next

                'Check new line combos.
                Sp1(1) = Val(FirstLastA(1)) & Val(FirstLastA(11))
                ' Pairs ten entries apart reach FirstLastA(15). Save(10)'s window also accepts a
                ' ball exactly 4 above the joined value.
                Sp1(2) = Val(FirstLastA(11)) & Val(FirstLastA(1))
                'End of Sp29.
                Sp1(3) = Val(FirstLastA(2)) & Val(FirstLastA(12))
                Sp1(4) = Val(FirstLastA(12)) & Val(FirstLastA(2))
                'End of Sp30.
                Sp1(5) = Val(FirstLastA(3)) & Val(FirstLastA(13))
                Sp1(6) = Val(FirstLastA(13)) & Val(FirstLastA(3))
                'End of Sp31.
                Sp1(7) = Val(FirstLastA(4)) & Val(FirstLastA(14))
                Sp1(8) = Val(FirstLastA(14)) & Val(FirstLastA(4))
                'End of Sp32.
                Sp1(9) = Val(FirstLastA(5)) & Val(FirstLastA(15))
                Sp1(10) = Val(FirstLastA(15)) & Val(FirstLastA(5))
                'End of Sp33.
                For x = 1 To 5
                    For x_Total = 1 To 10
                        If Val(Ball(x)) = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 3 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 4 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 3 Then Save(10) = 1
                    Next
                Next
                'End of Sp33.
                '----------------------------------------------------------------------------------
                For x_Total = 1 To 10
                    Sp1(x_Total) = 0
                Next
                'Check new line combos.
                Sp1(1) = Val(FirstLastA(1)) & Val(SecondLastA(11))
                ' FirstLastA entries 1 to 5 are joined with SecondLastA entries 11 to 15. The
                ' window adds an exact +10 match for Save(11).
                Sp1(2) = Val(SecondLastA(11)) & Val(FirstLastA(1))
                'End of Sp34.
                Sp1(3) = Val(FirstLastA(2)) & Val(SecondLastA(12))
                Sp1(4) = Val(SecondLastA(12)) & Val(FirstLastA(2))
                'End of Sp35.
                Sp1(5) = Val(FirstLastA(3)) & Val(SecondLastA(13))
                Sp1(6) = Val(SecondLastA(13)) & Val(FirstLastA(3))
                'End of Sp36.
                Sp1(7) = Val(FirstLastA(4)) & Val(SecondLastA(14))
                Sp1(8) = Val(SecondLastA(14)) & Val(FirstLastA(4))
                'End of Sp37.
                Sp1(9) = Val(FirstLastA(5)) & Val(SecondLastA(15))
                Sp1(10) = Val(SecondLastA(15)) & Val(FirstLastA(5))
                'End of Sp38.
                For x = 1 To 5
                    For x_Total = 1 To 10
                        If Val(Ball(x)) = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 3 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 10 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 3 Then Save(11) = 1
                    Next
                Next
                'End of Sp38.
                '----------------------------------------------------------------------------------
                For x_Total = 1 To 10
                    Sp1(x_Total) = 0
                Next
                'Check new line combos.
                Sp1(1) = Val(SecondLastA(1)) & Val(FirstLastA(11))
                ' Reverse of the previous block: SecondLastA entries 1 to 5 are joined with
                ' FirstLastA 11 to 15, checked with the plain window into Save(12).
                Sp1(2) = Val(FirstLastA(11)) & Val(SecondLastA(1))
                Sp1(3) = Val(SecondLastA(2)) & Val(FirstLastA(12))
                Sp1(4) = Val(FirstLastA(12)) & Val(SecondLastA(2))
                Sp1(5) = Val(SecondLastA(3)) & Val(FirstLastA(13))
                Sp1(6) = Val(FirstLastA(13)) & Val(SecondLastA(3))
                Sp1(7) = Val(SecondLastA(4)) & Val(FirstLastA(14))
                Sp1(8) = Val(FirstLastA(14)) & Val(SecondLastA(4))
                Sp1(9) = Val(SecondLastA(5)) & Val(FirstLastA(15))
                Sp1(10) = Val(FirstLastA(15)) & Val(SecondLastA(5))
                For x = 1 To 5
                    For x_Total = 1 To 10
                        If Val(Ball(x)) = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 3 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 3 Then Save(12) = 1
                    Next
                Next
                '----------------------------------------------------------------------------------
                For x_Total = 1 To 10
                    Sp1(x_Total) = 0
                Next
                'Check new line combos.
                Sp1(1) = Val(FirstLastA(1)) & Val(SecondLastA(16))
                ' These pairs reach SecondLastA(20), so that shared array must have at least 20
                ' entries.
                Sp1(2) = Val(SecondLastA(16)) & Val(FirstLastA(1))
                Sp1(3) = Val(FirstLastA(2)) & Val(SecondLastA(17))
                Sp1(4) = Val(SecondLastA(17)) & Val(FirstLastA(2))
                Sp1(5) = Val(FirstLastA(3)) & Val(SecondLastA(18))
                Sp1(6) = Val(SecondLastA(18)) & Val(FirstLastA(3))
                Sp1(7) = Val(FirstLastA(4)) & Val(SecondLastA(19))
                Sp1(8) = Val(SecondLastA(19)) & Val(FirstLastA(4))
                Sp1(9) = Val(FirstLastA(5)) & Val(SecondLastA(20))
                Sp1(10) = Val(SecondLastA(20)) & Val(FirstLastA(5))
                For x = 1 To 5
                    For x_Total = 1 To 10
                        If Val(Ball(x)) = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 3 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 3 Then Save(13) = 1
                    Next
                Next
                '----------------------------------------------------------------------------------
                For x_Total = 1 To 10
                    Sp1(x_Total) = 0
                Next
                'Check new line combos.
                Sp1(1) = Val(SecondLastA(1)) & Val(FirstLastA(16))
                ' Reaches FirstLastA(20). The window for Save(14) differs from the others: it
                ' matches 1, 3 or 10 above, 1 or 2 below, or exactly 5 below the joined value. It
                ' does not match 2 above or 3 below.
                Sp1(2) = Val(FirstLastA(16)) & Val(SecondLastA(1))
                'End of Sp39.
                Sp1(3) = Val(SecondLastA(2)) & Val(FirstLastA(17))
                Sp1(4) = Val(FirstLastA(17)) & Val(SecondLastA(2))
                'End of Sp40.
                Sp1(5) = Val(SecondLastA(3)) & Val(FirstLastA(18))
                Sp1(6) = Val(FirstLastA(18)) & Val(SecondLastA(3))
                'End of Sp41.
                Sp1(7) = Val(SecondLastA(4)) & Val(FirstLastA(19))
                Sp1(8) = Val(FirstLastA(19)) & Val(SecondLastA(4))
                'End of Sp42.
                Sp1(9) = Val(SecondLastA(5)) & Val(FirstLastA(20))
                Sp1(10) = Val(FirstLastA(20)) & Val(SecondLastA(5))
                'End of Sp43.
                For x = 1 To 5
                    For x_Total = 1 To 10
                        If Val(Ball(x)) = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 3 OrElse Val(Ball(x)) + 5 = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 10 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 2 Then Save(14) = 1
                    Next
                Next
                'End of Sp43.
                '----------------------------------------------------------------------------------
                For x_Total = 1 To 10
                    Sp1(x_Total) = 0
                Next
                'Check new line combos.
                Sp1(1) = Val(Tens(1)) & Val(FirstLastA(1))
                ' Joins the line's own digits with the shared arrays: each ball's tens digit with
                ' the same-position FirstLastA entry, and each units digit with the SecondLastA
                ' entry. Example: Ball(1) "25" and FirstLastA(1) "3" give 23 and 32, and 25 lies
                ' within 3 of 23, so Save(15) is set.
                Sp1(2) = Val(FirstLastA(1)) & Val(Tens(1))
                Sp1(3) = Val(Tens(2)) & Val(FirstLastA(2))
                Sp1(4) = Val(FirstLastA(2)) & Val(Tens(2))
                Sp1(5) = Val(Tens(3)) & Val(FirstLastA(3))
                Sp1(6) = Val(FirstLastA(3)) & Val(Tens(3))
                Sp1(7) = Val(Tens(4)) & Val(FirstLastA(4))
                Sp1(8) = Val(FirstLastA(4)) & Val(Tens(4))
                Sp1(9) = Val(Tens(5)) & Val(FirstLastA(5))
                Sp1(10) = Val(FirstLastA(5)) & Val(Tens(5))

                Sp1(11) = Val(Units(1)) & Val(SecondLastA(1))
                Sp1(12) = Val(SecondLastA(1)) & Val(Units(1))
                Sp1(13) = Val(Units(2)) & Val(SecondLastA(2))
                Sp1(14) = Val(SecondLastA(2)) & Val(Units(2))
                Sp1(15) = Val(Units(3)) & Val(SecondLastA(3))
                Sp1(16) = Val(SecondLastA(3)) & Val(Units(3))
                Sp1(17) = Val(Units(4)) & Val(SecondLastA(4))
                Sp1(18) = Val(SecondLastA(4)) & Val(Units(4))
                Sp1(19) = Val(Units(5)) & Val(SecondLastA(5))
                Sp1(20) = Val(SecondLastA(5)) & Val(Units(5))
                For x = 1 To 5
                    For x_Total = 1 To 20
                        If Val(Ball(x)) = Val(Sp1(x_Total)) OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) + 3 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 1 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 2 OrElse Val(Ball(x)) = Val(Sp1(x_Total)) - 3 Then Save(15) = 1
                    Next
                Next
                'Check last numbers.
                For x_Total = 1 To 20
                    ' Sp1 holds 1001 entries, so clearing the first 20 covers every slot the
                    ' checks above wrote.
                    Sp1(x_Total) = 0
                Next
                For x_Total = 1 To 5
                    Sp1(x_Total) = 0
                Next

                'Run.
                Sp1(1) = Val(FirstLastA(4)) + Val(FirstLastA(9))
                ' These are sums, not joined digits: FirstLastA(4) "7" and FirstLastA(9) "21" give
                ' 28. Only balls 3 to 5 are compared, and a match must be exact.
                Sp1(2) = Val(FirstLastA(4)) + Val(FirstLastA(14))
                'End of Sp53.
                If Val(Ball(3)) = Val(Sp1(1)) OrElse Val(Ball(4)) = Val(Sp1(1)) OrElse Val(Ball(5)) = Val(Sp1(1)) OrElse Val(Ball(3)) = Val(Sp1(2)) OrElse Val(Ball(4)) = Val(Sp1(2)) OrElse Val(Ball(5)) = Val(Sp1(2)) Then Save(17) = 1
                For x_Total = 1 To 2
                    Sp1(x_Total) = 0
                Next
                ' Same test for entry 5 plus entries 10 and 15, flagging Save(18) when ball 3, 4
                ' or 5 equals either sum.
                Sp1(1) = Val(FirstLastA(5)) + Val(FirstLastA(10))
                Sp1(2) = Val(FirstLastA(5)) + Val(FirstLastA(15))
                'End of Sp54.
                If Val(Ball(3)) = Val(Sp1(1)) OrElse Val(Ball(3)) = Val(Sp1(2)) OrElse Val(Ball(4)) = Val(Sp1(1)) OrElse Val(Ball(4)) = Val(Sp1(2)) OrElse Val(Ball(5)) = Val(Sp1(1)) OrElse Val(Ball(5)) = Val(Sp1(2)) Then Save(18) = 1
                For x_Total = 1 To 2
                    Sp1(x_Total) = 0
                Next
                ' Save(19) is set when any of the five balls equals FirstLastA(1) plus
                ' FirstLastA(6).
                Sp1(1) = Val(FirstLastA(1)) + Val(FirstLastA(6))
                For x = 1 To 5
                    If Val(Ball(x)) = Val(Sp1(1)) Then Save(19) = 1
                Next
                'End of Sp55.
                Sp1(1) = 0
                ' These sums add same-position entries of the two arrays, and Save(20) is set when
                ' ball 3, 4 or 5 equals any of the five.
                Sp1(1) = Val(FirstLastA(1)) + Val(SecondLastA(1))
                Sp1(2) = Val(FirstLastA(2)) + Val(SecondLastA(2))
                Sp1(3) = Val(FirstLastA(3)) + Val(SecondLastA(3))
                Sp1(4) = Val(FirstLastA(4)) + Val(SecondLastA(4))
                Sp1(5) = Val(FirstLastA(5)) + Val(SecondLastA(5))
                For x_Total = 1 To 5
                    If Val(Ball(3)) = Val(Sp1(x_Total)) OrElse Val(Ball(4)) = Val(Sp1(x_Total)) OrElse Val(Ball(5)) = Val(Sp1(x_Total)) Then Save(20) = 1
                Next
                'End of Sp56.
                For x_Total = 1 To 5
                    Sp1(x_Total) = 0
                Next
                'Additional line checks.
                Sp1(1) = Val(BothLastA(5))
                ' Balls 1 to 4 are compared with BothLastA(5) itself, and only ball 5 with that
                ' value minus 10.
                Sp1(2) = CInt(Val(BothLastA(5))) - 10
                If Val(Ball(1)) = Val(Sp1(1)) OrElse Val(Ball(2)) = Val(Sp1(1)) OrElse Val(Ball(3)) = Val(Sp1(1)) OrElse Val(Ball(4)) = Val(Sp1(1)) OrElse Val(Ball(5)) = Val(Sp1(2)) Then Save(21) = 1
                '-------------------------------------------------------------------
                'End all types Sp57.
                'Additional line checks.
                For x_Total = 1 To 5
                    Sp1(x_Total) = 0
                Next
                ' Sp1(2) and Sp1(3) are BothLastA(3) and BothLastA(4) plus 10, tested against
                ' balls 1 to 3 only. Sp1(1), BothLastA(2) minus 10, is tested against balls 1, 3,
                ' 4 and 5 below. Sp1(4), BothLastA(5) plus 10, is tested against every ball.
                Sp1(1) = CInt(Val(BothLastA(2))) - 10
                Sp1(2) = CInt(Val(BothLastA(3))) + 10
                Sp1(3) = CInt(Val(BothLastA(4))) + 10
                Sp1(4) = CInt(Val(BothLastA(5))) + 10
                If Val(Ball(1)) = Val(Sp1(2)) OrElse Val(Ball(2)) = Val(Sp1(2)) OrElse Val(Ball(3)) = Val(Sp1(2)) OrElse Val(Ball(1)) = Val(Sp1(3)) OrElse Val(Ball(2)) = Val(Sp1(3)) OrElse Val(Ball(3)) = Val(Sp1(3)) Then Save(22) = 1 'Different line.

                'Lines minus the 10.
                If Val(Ball(1)) = Val(Sp1(1)) Then Save(22) = 1
                If Val(Ball(3)) = Val(Sp1(1)) Then Save(22) = 1
                If Val(Ball(4)) = Val(Sp1(1)) Then Save(22) = 1
                If Val(Ball(5)) = Val(Sp1(1)) Then Save(22) = 1
                For x = 1 To 5
                    If Val(Ball(x)) = Val(Sp1(4)) Then Save(22) = 1
                Next
                'Check less 5.
                For x_Total = 1 To 5
                    Sp1(x_Total) = 0
                Next
                ' A result below 1 wraps up by 10, so BothLastA(3) "3" gives 3 - 5 = -2, then 8.
                Sp1(1) = CInt(Val(BothLastA(3))) - 5
                Sp1(2) = CInt(Val(BothLastA(5))) - 5
                If Val(Sp1(1)) < 1 Then Sp1(1) += 10
                If Val(Sp1(2)) < 1 Then Sp1(2) += 10
                If Val(Ball(1)) = Val(Sp1(1)) OrElse Val(Ball(3)) = Val(Sp1(1)) OrElse
                   Val(Ball(1)) = Val(Sp1(2)) OrElse Val(Ball(2)) = Val(Sp1(2)) OrElse Val(Ball(3)) = Val(Sp1(2)) Then Save(23) = 1 'Last line less 15.
                'End of last line Sp58.

                'Check more lines.
                For x_Total = 1 To 2
                    Sp1(x_Total) = 0
                Next
                ' Only Sp1(2), BothLastA(5) plus 5, is compared, against balls 1 to 3, for
                ' Save(24).
                Sp1(1) = CInt(Val(BothLastA(2))) + 5
                Sp1(2) = CInt(Val(BothLastA(5))) + 5
                If Val(Ball(1)) = Val(Sp1(2)) OrElse Val(Ball(2)) = Val(Sp1(2)) OrElse Val(Ball(3)) = Val(Sp1(2)) Then Save(24) = 1
                '----------------------------------------------------------------
                'Reset.
                For x_Total = 1 To 25
                    Sp1(x_Total) = 0
                Next
                'Lines Save 1 - 10.
                Save1(1) = If(Save(1) <= 1, True, False)
                ' Checks 2, 3 and 15 count only when their flag was set, and checks 17 to 21 only
                ' when it was not. Save holds only 0 or 1, starts each line at 0 and never has
                ' entry 16 set, so the other sixteen entries count on every line. Skip_Total
                ' therefore ends between 16 and 24.
                Save1(2) = If(Save(2) = 1, True, False)
                Save1(3) = If(Save(3) = 1, True, False)
                Save1(4) = If(Save(4) <= 1, True, False)
                Save1(5) = If(Save(5) <= 1, True, False)
                Save1(6) = If(Save(6) <= 1, True, False)
                Save1(7) = If(Save(7) <= 1, True, False)
                Save1(8) = If(Save(8) <= 1, True, False)
                Save1(9) = If(Save(9) <= 1, True, False)
                Save1(10) = If(Save(10) <= 1, True, False)
                '-----------------------------------------------------------------
                Save1(11) = If(Save(11) <= 1, True, False)
                Save1(12) = If(Save(12) <= 1, True, False)
                Save1(13) = If(Save(13) <= 1, True, False)
                Save1(14) = If(Save(14) <= 1, True, False)
                Save1(15) = If(Save(15) = 1, True, False)

                Save1(16) = If(Save(16) = 0, True, False)
                Save1(17) = If(Save(17) = 0, True, False)
                Save1(18) = If(Save(18) = 0, True, False)
                Save1(19) = If(Save(19) = 0, True, False)
                Save1(20) = If(Save(20) = 0, True, False)
                Save1(21) = If(Save(21) = 0, True, False)
                Save1(22) = If(Save(22) <= 1, True, False)
                Save1(23) = If(Save(23) <= 1, True, False)
                Save1(24) = If(Save(24) <= 1, True, False)
                '-----------------------------------------------------------------
                For x = 1 To 24
                    ' Skip_Total is this line's score, the number of the 24 entries that came out
                    ' True.
                    If Save1(x) = True Then Skip_Total += 1
                Next
                ' With CA checked, each line's score is appended on its own line, and the writer
                ' is opened and closed for every line.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim ssfile As String
                    ssfile = My.Application.Info.DirectoryPath & "/Database/Answers/Filter23.txt"
                    Dim sw As StreamWriter
                    sw = New StreamWriter(ssfile, True)
                    sw.Write(Skip_Total & " " & vbCrLf)
                    sw.Close()
                End If
                FilterN(23) = x
                If Test_Mode Then
                    For x = 1 To 24
                        If Save1(x) = True Then Skip_Total_TM += 1
                    Next
                    ' Each check that did not count appends the score and that check's index. A
                    ' line that misses checks 2 and 17 with score 22 writes "22 2" and "22 17".
                    For x = 1 To 24
                        If Save1(x) = False Then
                            Dim ssfile As String
                            ssfile = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter23.txt"
                            Dim sw As StreamWriter
                            sw = New StreamWriter(ssfile, True)
                            sw.Write(Skip_Total & " " & x & vbCrLf)
                            sw.Close()
                        End If
                    Next
                    Dim TMfile23 As String
                    ' The test log gets the score followed by the first five balls for every line.
                    TMfile23 = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter23.txt"
                    Dim RESULTS_TM As StreamWriter
                    RESULTS_TM = New StreamWriter(TMfile23, True)
                    RESULTS_TM.Write(Skip_Total & "   " & Ball(1) & " " & Ball(2) & " " & Ball(3) & " " & Ball(4) & " " & Ball(5) & vbCrLf)
                    RESULTS_TM.Close()
                    My.Application.DoEvents()
                End If
                ' With SL checked and AutoSetA off, a modal box shows the score for each line and
                ' stops the loop until it is closed. Otherwise the score is stored in SATM(23) and
                ' ASAF is raised.
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else
                    SATM(23) = Skip_Total
                    ASAF = True
                End If
                ' The range is inclusive at both ends: with sAF23 "20" and sAF23b "24", a score of
                ' 22 keeps the line. Either box holding text that does not parse makes CInt throw.
                If Skip_Total >= CInt(SetAnswers.sAF23.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF23b.Text) Then
                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match"
                    ' ResultsSave indexes the local Results array, whose upper bound is
                    ' FileLength, and the save loop writes entries 1 to ResultsSave.
                    ResultsSave += 1 : Results(ResultsSave) = $"{Ball(1)} {Ball(2)} {Ball(3)} {Ball(4)} {Ball(5)} {Ball(6)}"
                    frmSYDEDEX.Ft += 1 : frmSYDEDEX.lblFT.Text = frmSYDEDEX.Ft
                Else
                    Fnm += 1 : frmSYDEDEX.lblMatch.Text = "No Match" : frmSYDEDEX.lblFNM.Text = Fnm
                    frmSYDEDEX.lblDT.Text = CInt(frmSYDEDEX.lblDT.Text) - 1
                End If
                ' Save and Save1 must be back at False and 0 before the next line, because the
                ' checks above only ever set flags and never clear them. Save1 is indexed up to
                ' 100 here, so it must hold at least 101 entries.
                For x = 1 To 100
                    Save(x) = Nothing : Save1(x) = False
                    I(x) = Nothing : J(x) = Nothing
                Next
                ' Resets both scores so the next line starts counting from zero.
                Skip_Total = 0 : Skip_Total_TM = 0
                SavePlace += 1
                ' The ball labels and remaining time refresh once every 30 lines, and setting
                ' SavePlace to Nothing puts it back to 0.
                If SavePlace >= 30 Then
                    My.Application.DoEvents()
                    frmSYDEDEX.lblB1.Text = Ball(1) : frmSYDEDEX.lblB2.Text = Ball(2) : frmSYDEDEX.lblB3.Text = Ball(3) : frmSYDEDEX.lblB4.Text = Ball(4) : frmSYDEDEX.lblB5.Text = Ball(5) : frmSYDEDEX.lblB6.Text = Ball(6)
                    SavePlace = Nothing
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If
                ' LineCount never exceeds FileLength here, because a larger value would already
                ' have thrown on the array write above, so Value stays within Maximum.
                frmSYDEDEX.PBarMain.Maximum = FileLength : frmSYDEDEX.PBarMain.Minimum = 0 : frmSYDEDEX.PBarMain.Value = LineCount
            End While
        End Using
        ' Results are written only when neither SL nor the TM box is checked. The TM box is read
        ' here, not the Test_Mode flag used elsewhere.
        If Not frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            If Not frmSYDEDEX.chkBoxTM.CheckState = CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
                frmSYDEDEX.Label5.Text = "Saving Results..."

                ' Opened in append mode. The path joins the shared Path with this stage's file
                ' name, while the delete above builds its path from the application folder.
                Dim Files As New StreamWriter(Path & FilterFileSave, True)
                For x = 1 To ResultsSave
                    Files.WriteLine(Results(x))
                    frmSYDEDEX.PBarMain.Maximum = ResultsSave
                    frmSYDEDEX.PBarMain.Minimum = 0
                    frmSYDEDEX.PBarMain.Value = x
                    ' Each saved entry is cleared as soon as it is written.
                    Results(x) = Nothing
                    My.Application.DoEvents()
                Next
                Files.Close()
                ' FileClose with no arguments closes all files opened through the Visual Basic
                ' FileOpen functions; it does not affect the StreamWriter closed above.
                FileClose()
            End If
        End If
        '########################################################################
        'Finishing lines.
        ' With no line kept the next stage reads this stage's input again, so lblDT, lowered for
        ' each dropped line, is put back to the input's line count.
        If Next_File = True Then FilterNumber += 1 Else frmSYDEDEX.lblDT.Text = FileLength
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        ' Erase sets each listed array to Nothing, so they must not be used after this point.
        Erase Save, I, J, Sp1, FilterLine, Results
        My.Application.DoEvents()
        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' The form's start handler runs from inside this constructor. The FilterNumber and
            ' lblDT values set above are already in place when it runs.
            Call .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With
    End Sub
End Class
End Namespace
