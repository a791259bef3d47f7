' Runs the criss-cross filter inside a constructor. It picks an input list of six-number lines,
' scores each line against 22 checks built from FirstLastA, SecondLastA and BothLastA, and keeps
' the lines whose score falls inside the range typed into SetAnswers. Checkboxes on frmSYDEDEX
' select a smart-list test, an answers log or test mode with per-check failure logs. Filters chain
' through FilterNumber: filter N reads lotto_filter(N-1).txt and writes lotto_filter N.txt, and
' lblDT.Text carries the line count between runs. All work runs on the UI thread, so DoEvents
' calls keep the form repainting, and the sub ends by calling the form's start handler.
Imports System.IO

Namespace Filters
Public Class Filter03
    Public Sub New()
        ' GetFilterFileName picks the input name first. Either checkbox below can override it and
        ' reset FilterNumber to 1, and chkBoxCA wins when both are checked because it is tested
        ' last.
        FilterFile = GetFilterFileName(FilterFile)
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then FilterFile = "Smart_List_Test.txt" : FilterNumber = 1
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then FilterFile = "lotto_filter30.txt" : FilterNumber = 1
        My.Application.DoEvents()
        ' On the first filter the input is the full database, so its lines are counted fresh with
        ' DbCount and the count is shown in lblDT.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength
        End If
        ' Later filters read the previous filter's output, so FilterNumber 4 reads
        ' lotto_filter3.txt. FileLength is taken from lblDT, which the no-match branch below
        ' lowers by one for each rejected line.
        If FilterNumber > 1 Then
            FilterFile = "lotto_filter" & FilterNumber - 1 & ".txt"
            FileLength = frmSYDEDEX.lblDT.Text
        End If
        ' The clamp runs after the file choice, so a FilterNumber below 1 has already taken the
        ' DbCount path above and then writes lotto_filter1.txt.
        If FilterNumber < 1 Then FilterNumber = 1
        My.Application.DoEvents()
        ' Next_File records whether any line matched, and at the end it decides whether
        ' FilterNumber advances.
        Next_File = False
        FilterFileSave = "lotto_filter" & FilterNumber & ".txt"
        FileDel = My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFileSave
        ' Removes an old copy of this filter's output file. Smart-list runs and Test_Mode leave it
        ' in place.
        If Not frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            If Not Test_Mode Then If File.Exists(FileDel) Then File.Delete(FileDel)
        End If
        ' The test-mode and answer logs are appended to line by line below, so each run deletes
        ' them first.
        If Test_Mode Then FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter3.txt" : If File.Exists(FileDel) Then File.Delete(FileDel)
        If Test_Mode Then FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter3.txt" : If File.Exists(FileDel) Then File.Delete(FileDel)
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter3.txt" : If File.Exists(FileDel) Then File.Delete(FileDel)


        ' LineSave and Kept have slots 0 to FileLength and are filled from index 1. The
        ' input file must therefore hold no more than FileLength lines.
        Dim BCrissArray(50) As Integer, FCrissArray(50) As Integer, FirstDiff(6) As Integer, SecondDiff(6) As Integer, BothDiff(6) As Integer, CrissDiff(6) As Integer, LineSave(FileLength) As String, Kept(FileLength) As String

        ' Per-run counters and flags are reset before the loop. FileClose closes any files still
        ' open from the VB FileOpen functions.
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        SALoad = True
        FileClose()
        frmSYDEDEX.lblFilterName.Text = "(Criss Cross)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"

        ' Each difference pairs index i with index i + 5 of the same array. For example,
        ' BothLastA(2) = 14 and BothLastA(7) = 9 give BothDiff(2) = 5.
        BothDiff(1) = Math.Abs(CInt(Val(BothLastA(1)) - Val(BothLastA(6))))
        BothDiff(2) = Math.Abs(CInt(Val(BothLastA(2)) - Val(BothLastA(7))))
        BothDiff(3) = Math.Abs(CInt(Val(BothLastA(3)) - Val(BothLastA(8))))
        BothDiff(4) = Math.Abs(CInt(Val(BothLastA(4)) - Val(BothLastA(9))))
        BothDiff(5) = Math.Abs(CInt(Val(BothLastA(5)) - Val(BothLastA(10))))

        FirstDiff(1) = Math.Abs(CInt(Val(FirstLastA(1)) - Val(FirstLastA(6))))
        FirstDiff(2) = Math.Abs(CInt(Val(FirstLastA(2)) - Val(FirstLastA(7))))
        FirstDiff(3) = Math.Abs(CInt(Val(FirstLastA(3)) - Val(FirstLastA(8))))
        FirstDiff(4) = Math.Abs(CInt(Val(FirstLastA(4)) - Val(FirstLastA(9))))
        FirstDiff(5) = Math.Abs(CInt(Val(FirstLastA(5)) - Val(FirstLastA(10))))

        SecondDiff(1) = Math.Abs(CInt(Val(SecondLastA(1)) - Val(SecondLastA(6))))
        SecondDiff(2) = Math.Abs(CInt(Val(SecondLastA(2)) - Val(SecondLastA(7))))
        SecondDiff(3) = Math.Abs(CInt(Val(SecondLastA(3)) - Val(SecondLastA(8))))
        SecondDiff(4) = Math.Abs(CInt(Val(SecondLastA(4)) - Val(SecondLastA(9))))
        SecondDiff(5) = Math.Abs(CInt(Val(SecondLastA(5)) - Val(SecondLastA(10))))

        ' A zero on either side of a SecondLastA pair adds 1 to that SecondDiff, so a pair of 0
        ' and 7 gives 7 + 1 = 8, and 0 and 0 gives 2.
        If Val(SecondLastA(1)) = 0 Then SecondDiff(1) += 1
        If Val(SecondLastA(2)) = 0 Then SecondDiff(2) += 1
        If Val(SecondLastA(3)) = 0 Then SecondDiff(3) += 1
        If Val(SecondLastA(4)) = 0 Then SecondDiff(4) += 1
        If Val(SecondLastA(5)) = 0 Then SecondDiff(5) += 1

        If Val(SecondLastA(1 + 5)) = 0 Then SecondDiff(1) += 1
        If Val(SecondLastA(2 + 5)) = 0 Then SecondDiff(2) += 1
        If Val(SecondLastA(3 + 5)) = 0 Then SecondDiff(3) += 1
        If Val(SecondLastA(4 + 5)) = 0 Then SecondDiff(4) += 1
        If Val(SecondLastA(5 + 5)) = 0 Then SecondDiff(5) += 1

        ' CrissDiff crosses the two arrays, taking FirstLastA(i) against SecondLastA(i + 5). For
        ' example, 12 and 20 give 8.
        CrissDiff(1) = Math.Abs(CInt(Val(FirstLastA(1)) - Val(SecondLastA(6))))
        CrissDiff(2) = Math.Abs(CInt(Val(FirstLastA(2)) - Val(SecondLastA(7))))
        CrissDiff(3) = Math.Abs(CInt(Val(FirstLastA(3)) - Val(SecondLastA(8))))
        CrissDiff(4) = Math.Abs(CInt(Val(FirstLastA(4)) - Val(SecondLastA(9))))
        CrissDiff(5) = Math.Abs(CInt(Val(FirstLastA(5)) - Val(SecondLastA(10))))
        My.Application.DoEvents()

        Dim iCount As Integer = 0, reader As StreamReader, FD As String(), fd2 As String(), fd3 As String()

        ' Test mode always reads the fixed test list, overriding every earlier choice of
        ' FilterFile.
        If Test_Mode Then FilterFile = "Smart_List--(Test).txt"
        reader = New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
        Using reader
            Do While reader.Peek >= 0
                ' In test mode both Last15 passes run once per input line, before that line is
                ' scored.
                If Test_Mode Then
                    TestModeiCount += 1
                    TestModeiCount_T += 1
                    Dim L15 As New Last15
                    L15.Last15WithSingles()
                    Dim L15SP As New Last15SecondPass
                    L15SP.Last15WithSingles_Second_Pass()
                End If
                iCount += 1
                ' Each line is read as fixed-width text with six two-character numbers at columns
                ' 1, 4, 7, 10, 13 and 16, as in "03 14 22 31 40 45". In a shorter line the missing
                ' fields come back empty, and Val turns them into 0.
                LineSave(iCount) = reader.ReadLine
                FD = New String(7) {}
                FD(6) = Mid$(LineSave(iCount), 16, 2)
                FD(5) = Mid$(LineSave(iCount), 13, 2)
                FD(4) = Mid$(LineSave(iCount), 10, 2)
                FD(3) = Mid$(LineSave(iCount), 7, 2)
                FD(2) = Mid$(LineSave(iCount), 4, 2)
                FD(1) = Mid$(LineSave(iCount), 1, 2)
                ' fd2 holds the tens digit and fd3 the units digit of each field, so "14" gives
                ' fd2 = "1" and fd3 = "4". Single-digit numbers need a leading zero for this split
                ' to line up.
                fd2 = New String(7) {}
                fd2(6) = Mid$(FD(6), 1, 1)
                fd2(5) = Mid$(FD(5), 1, 1)
                fd2(4) = Mid$(FD(4), 1, 1)
                fd2(3) = Mid$(FD(3), 1, 1)
                fd2(2) = Mid$(FD(2), 1, 1)
                fd2(1) = Mid$(FD(1), 1, 1)
                fd3 = New String(7) {}
                fd3(1) = Mid$(FD(1), 2, 1)
                fd3(2) = Mid$(FD(2), 2, 1)
                fd3(3) = Mid$(FD(3), 2, 1)
                fd3(4) = Mid$(FD(4), 2, 1)
                fd3(5) = Mid$(FD(5), 2, 1)
                fd3(6) = Mid$(FD(6), 2, 1)

                ' Each B check sets a flag when a sum or shift of earlier values equals one of the
                ' line's numbers. Here SecondLastA(1) + SecondLastA(2), e.g. 5 + 9 = 14, is tested
                ' against the second to fifth numbers.
                If Math.Abs(Val(SecondLastA(1)) + Val(SecondLastA(2))) = Val(FD(2)) Then BCrissArray(1) = 1
                If Math.Abs(Val(SecondLastA(1)) + Val(SecondLastA(2))) = Val(FD(3)) Then BCrissArray(2) = 1
                If Math.Abs(Val(SecondLastA(1)) + Val(SecondLastA(2))) = Val(FD(4)) Then BCrissArray(3) = 1
                If Math.Abs(Val(SecondLastA(1)) + Val(SecondLastA(2))) = Val(FD(5)) Then BCrissArray(4) = 1

                Dim iStart1, iStart2 As Integer
                ' A zero in SecondLastA(4) or SecondLastA(5) counts as 1. With 0 and 7, the test
                ' against FD(1) uses 7 and the tests against FD(2) to FD(5) use 8.
                If Val(SecondLastA(4)) = 0 Then iStart1 = 1 Else iStart1 = CInt(Val(SecondLastA(4)))
                If Val(SecondLastA(5)) = 0 Then iStart2 = 1 Else iStart2 = CInt(Val(SecondLastA(5)))

                If Math.Abs(Val(iStart1) + Val(iStart2) - 1) = Val(FD(1)) Then BCrissArray(5) = 1
                If Math.Abs(Val(iStart1) + Val(iStart2)) = Val(FD(2)) Then BCrissArray(6) = 1
                If Math.Abs(Val(iStart1) + Val(iStart2)) = Val(FD(3)) Then BCrissArray(7) = 1
                If Math.Abs(Val(iStart1) + Val(iStart2)) = Val(FD(4)) Then BCrissArray(8) = 1
                If Math.Abs(Val(iStart1) + Val(iStart2)) = Val(FD(5)) Then BCrissArray(9) = 1

                If Math.Abs(Val(FirstLastA(2)) + Val(SecondLastA(8))) = Val(FD(1)) Then BCrissArray(11) = 1
                If Math.Abs(Val(SecondLastA(2)) - Val(FirstLastA(8))) = Val(FD(1)) Then BCrissArray(12) = 1

                If Math.Abs(Val(SecondLastA(2)) + Val(FirstLastA(10))) = Val(FD(1)) Then BCrissArray(13) = 1
                ' The division gives a Double, so an odd BothLastA(2) can never equal a whole
                ' FD(2), while 28 / 2 = 14 matches "14".
                If Math.Abs(Val(BothLastA(2))) / 2 = Val(FD(2)) Then BCrissArray(14) = 1
                If Math.Abs(Val(BothLastA(1))) + 3 = Val(FD(2)) Then BCrissArray(15) = 1
                ' Compares the line with itself: the flag is set when the third number is exactly
                ' 10 above the second, e.g. 14 and 24.
                If Math.Abs(Val(FD(3))) - 10 = Val(FD(2)) Then BCrissArray(16) = 1
                ' SecondDiff values are compared with units digits only, so a SecondDiff of 10 or
                ' more can never match.
                If Val(SecondDiff(1)) = Val(fd3(1)) Then FCrissArray(1) = 1
                If Val(SecondDiff(2)) = Val(fd3(2)) Then FCrissArray(2) = 1
                If Val(SecondDiff(5)) = Val(fd3(5)) Then FCrissArray(3) = 1

                ' FCrissArray(4) is set when any tens digit of the first five numbers lies between
                ' 1 below and 2 above any CrissDiff. With a CrissDiff of 3, tens digits 2, 3, 4 or
                ' 5 set it.
                For x = 1 To 5
                    For y = 1 To 5
                        If Val(CrissDiff(y)) = Val(fd2(x)) Then FCrissArray(4) = 1

                        If Math.Abs(Val(CrissDiff(y))) + 2 = Val(fd2(x)) Then FCrissArray(4) = 1
                        If Math.Abs(Val(CrissDiff(y))) - 1 = Val(fd2(x)) Then FCrissArray(4) = 1
                        If Math.Abs(Val(CrissDiff(y))) + 1 = Val(fd2(x)) Then FCrissArray(4) = 1
                    Next
                Next
                ' Compares the whole of SecondLastA(1) with the tens digit of the first number, so
                ' only values 0 to 9 can match.
                If Val(SecondLastA(1)) = Val(fd2(1)) Then FCrissArray(6) = 1

                ' Save1(i) is True when check i did not fire, except Save1(20), which is True when
                ' FCrissArray(4) did fire. No check sets BCrissArray(10) or FCrissArray(5), so
                ' Save1(10) and Save1(21) are True on every line.
                Save1(1) = If(BCrissArray(1) = 0, True, False)
                Save1(2) = If(BCrissArray(2) = 0, True, False)
                Save1(3) = If(BCrissArray(3) = 0, True, False)
                Save1(4) = If(BCrissArray(4) = 0, True, False)
                Save1(5) = If(BCrissArray(5) = 0, True, False)
                Save1(6) = If(BCrissArray(6) = 0, True, False)
                Save1(7) = If(BCrissArray(7) = 0, True, False)
                Save1(8) = If(BCrissArray(8) = 0, True, False)
                Save1(9) = If(BCrissArray(9) = 0, True, False)
                Save1(10) = If(BCrissArray(10) = 0, True, False)
                Save1(11) = If(BCrissArray(11) = 0, True, False)
                Save1(12) = If(BCrissArray(12) = 0, True, False)
                Save1(13) = If(BCrissArray(13) = 0, True, False)
                Save1(14) = If(BCrissArray(14) = 0, True, False)
                Save1(15) = If(BCrissArray(15) = 0, True, False)
                Save1(16) = If(BCrissArray(16) = 0, True, False)

                Save1(17) = If(FCrissArray(1) = 0, True, False)
                Save1(18) = If(FCrissArray(2) = 0, True, False)
                Save1(19) = If(FCrissArray(3) = 0, True, False)
                Save1(20) = If(FCrissArray(4) = 1, True, False)
                Save1(21) = If(FCrissArray(5) = 0, True, False)
                Save1(22) = If(FCrissArray(6) = 0, True, False)
                ' Skip_Total becomes the line's score, the count of True entries among the 22,
                ' which is then compared with the SetAnswers range.
                For x = 1 To 22 : If Save1(x) = True Then Skip_Total += 1
                Next

                ' Answer mode appends each line's score to Answers/Filter3.txt, reopening the file
                ' for every line.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim FileSAF = My.Application.Info.DirectoryPath & "/Database/Answers/" & "Filter3.txt"
                    Dim swSAF = New StreamWriter(FileSAF, True)
                    swSAF.Write(Skip_Total & " " & vbNewLine)
                    swSAF.Close()
                End If

                FilterN(3) = x

                ' Test mode logs one Failed line for each False entry, ending with that check's
                ' index. It then adds one summary line with the score and the first five numbers.
                If Test_Mode Then
                    For x = 1 To 22
                        If Not Save1(x) = True Then
                            Dim FileFail = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/" & "Filter3.txt"
                            Dim swFail = New StreamWriter(FileFail, True)
                            swFail.Write(Skip_Total & " " & FD(1) & " " & FD(2) & " " & FD(3) & " " & FD(4) & " " & FD(5) & " " & x & vbCrLf)
                            swFail.Close()
                        End If
                    Next
                    Dim FileTM = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/" & "Filter3.txt"
                    Dim swTM = New StreamWriter(FileTM, True)
                    swTM.Write(Skip_Total & "   " & FD(1) & " " & FD(2) & " " & FD(3) & " " & FD(4) & " " & FD(5) & " " & vbNewLine)
                    swTM.Close()
                    My.Application.DoEvents()
                End If

                ' In a single-line If, both statements after Else belong to the Else branch, so
                ' SATM(3) and ASAF are set only when the message box is not shown.
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then MsgBox(Skip_Total) Else SATM(3) = Skip_Total : ASAF = True
                ' Both bounds are inclusive and are read with CInt on every line, so both
                ' SetAnswers boxes must hold whole numbers or this throws. With 10 and 14, scores
                ' from 10 to 14 keep the line.
                If Skip_Total >= CInt(SetAnswers.sAF3.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF3b.Text) Then
                    ' A kept line is rebuilt from the six parsed fields rather than copied from
                    ' LineSave, and it is stored in the next Kept slot.
                    Next_File = True : frmSYDEDEX.lblMatch.Text = "Match" : ResultsSave += 1 : Kept(ResultsSave) = (FD(1) & " " & FD(2) & " " & FD(3) & " " & FD(4) & " " & FD(5) & " " & FD(6)) : frmSYDEDEX.Ft += 1 : frmSYDEDEX.lblFT.Text = frmSYDEDEX.Ft
                Else
                    ' Rejected lines lower lblDT, and the next filter reads that label as its line
                    ' count.
                    Fnm += 1 : frmSYDEDEX.lblMatch.Text = "No Match" : frmSYDEDEX.lblFNM.Text = Fnm : frmSYDEDEX.lblDT.Text = Val(frmSYDEDEX.lblDT.Text) - 1
                End If

                Skip_Total = 0
                Skip_Total_TM = 0
                ' The flags must be cleared for each line, because the checks only ever set them
                ' from 0 to 1. Without this reset, one hit would carry over to every later line.
                For x = 1 To 22 : Save1(x) = False : BCrissArray(x) = 0 : FCrissArray(x) = 0 : TestModeAF(x) = 0
                Next

                ' SavePlace throttles the label refresh to once every 60 lines.
                SavePlace += 1


                ' The bar's Value must stay within Maximum, which holds as long as the file has no
                ' more than FileLength lines.
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = iCount
                End With

                If SavePlace >= 60 Then
                    My.Application.DoEvents()
                    With frmSYDEDEX
                        .lblB1.Text = FD(1)
                        .lblB2.Text = FD(2)
                        .lblB3.Text = FD(3)
                        .lblB4.Text = FD(4)
                        .lblB5.Text = FD(5)
                        .lblB6.Text = FD(6)
                    End With
                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If

            Loop
        End Using

        ' Kept lines are written only after the loop, appended to the output under mdlPublic.Path.
        ' Smart-list runs and chkBoxTM runs skip this step.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked AndAlso frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Saving Results..."
            Dim strSave = New StreamWriter(mdlPublic.Path & FilterFileSave, True)
            For x = 1 To ResultsSave : strSave.WriteLine(Kept(x))


                With frmSYDEDEX.PBarMain
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                End With
                ' Each slot is released once it has been written.
                Kept(x) = Nothing

                My.Application.DoEvents()
            Next
            strSave.Close()
        End If

        ' FilterNumber advances only if at least one line matched. Otherwise the same filter
        ' number is used again, on the same input, and lblDT is put back to its count.
        If Next_File Then FilterNumber += 1 Else frmSYDEDEX.lblDT.Text = FileLength

        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        ' The arrays are released before control goes back to the form.
        LineSave = Nothing
        Kept = Nothing

        BCrissArray = Nothing
        FCrissArray = Nothing


        My.Application.DoEvents()

        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Calls the form's start handler directly, so the next step runs from inside this
            ' constructor before it returns.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With
        My.Application.DoEvents()
        ' Closes any files opened through FileOpen after the start handler returns.
        FileClose()
    End Sub
End Class
End Namespace
