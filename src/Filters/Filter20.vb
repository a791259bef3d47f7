' Scores each line of an input file with twelve pass/fail tests built from the sums and
' differences of its first field with its other fields, and keeps the lines whose pass count falls
' within the bounds entered on SetAnswers. All the work runs in the constructor. It picks the
' input (the database at stage 1, otherwise lotto_filter{N-1}.txt) and clears old output. It then
' loops over the lines, parsing, scoring, range-checking and resetting per-line state. State is
' shared through module-level values and frmSYDEDEX controls such as FilterNumber, Skip_Total,
' Save1 and lblDT. Kept lines are buffered and appended to lotto_filter{N}.txt after the loop,
' FilterNumber advances when any line matched, and the start button's handler is then called;
' test, smart-list and answer modes add log files or message boxes along the way.
Imports System.IO

Namespace Filters
''' <summary>
''' Creating an instance runs the whole filter, because everything happens inside the constructor.
''' </summary>
Public Class Filter20

    Public Sub New()
        ' The name from GetFilterFile is only a default. Both checkboxes below override it and
        ' force stage 1, and if both are checked the CA file wins because it is assigned last.
        FilterFile = GetFilterFile.GetFilterFileName(FilterFile)
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If

        ' ExcludeNumber and DiffMatches accumulate over one line and are zeroed at its end.
        ' Exclude holds 0/1 flags, of which slots 1 to 12 are used.
        Dim ExcludeNumber As Integer = 0
        Dim DiffMatches As Integer = 0
        Dim Exclude(50) As Integer

        ' Slots 2 to 5 hold first field plus field and first field minus field. Slot 1 is never
        ' assigned here and keeps its initial 0.
        Dim xVal(6) As Integer
        Dim xVal_P(6) As Integer

        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        SALoad = True
        Application.DoEvents()

        ' Stage 1 counts the source database's lines with DbCount. That count sizes the arrays
        ' below and becomes the starting value of the remaining-lines label.
        If FilterNumber <= 1 Then 'loads db
AutoLoadR:
            frmSYDEDEX.Label5.Text = "Loading Database..."
            Application.DoEvents()
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = CStr(FileLength)
        End If

        ' Later stages read the previous stage's output and take lblDT as its line count; for
        ' example, FilterNumber 3 reads lotto_filter2.txt.
        If FilterNumber > 1 Then
            FilterFile = String.Format("lotto_filter{0}.txt", FilterNumber - 1)
            FileLength = CInt(frmSYDEDEX.lblDT.Text)
        End If

        If FilterNumber < 1 Then
            FilterNumber = 1
        End If

        Application.DoEvents()
        Next_File = False
        ' Output goes to lotto_filter{FilterNumber}.txt, so stage 3 writes lotto_filter3.txt. The
        ' writer at the end opens it in append mode, which is why the old copy is deleted first.
        FilterFileSave = String.Format("lotto_filter{0}.txt", FilterNumber)

        FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)

        ' Smart-list and test runs never write this file, so its previous contents are left in
        ' place for them.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Not Test_Mode Then
                If File.Exists(FileDel) Then
                    File.Delete(FileDel)
                End If
            End If

        End If

        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/" & "Filter20.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If

        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/" & "Filter20.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If
        ' The answers file is appended once per input line, so it is cleared at the start of each
        ' run.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/" & "Filter20.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If

        Application.DoEvents()
        frmSYDEDEX.lblFilterName.Text = "(Add / Subtract from each other)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"

        ' Index 0 is unused and Count starts at 1. A file with more than FileLength lines
        ' overflows FileLines.
        Dim FileLines(FileLength) As String
        ' SavedResults collects the matching lines; they are only written to disk after the whole
        ' file is read.
        Dim SavedResults(FileLength) As String
        Dim Count As Integer = 0

        ' Test mode replaces every input name chosen above.
        If Test_Mode Then
            FilterFile = "Smart_List--(Test).txt"
        End If

        ' Label 1056 and the GoTo at the end of the block form the per-line loop. It ends when
        ' Peek reports no more characters, and the Using then closes the reader.
        Using reader As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
1056:
            If reader.Peek() >= 0 Then

                ' In test mode each input line also drives the two Last15 passes, which run before
                ' the line is scored.
                If Test_Mode Then
                    TestModeiCount += 1
                    TestModeiCount_T += 1
                    Dim L15 As New Last15
                    L15.Last15WithSingles()
                    Dim L15_2 As New Last15SecondPass
                    L15_2.Last15WithSingles_Second_Pass()
                End If

                Count += 1
                ' Lines are fixed-width, with two-character fields starting at columns 1, 4, 7,
                ' 10, 13 and 16. So "03 17 22 35 41 18" gives fields "03" through "41" and a total
                ' of "18". On a shorter line Mid returns empty strings, which Val reads as 0.
                FileLines(Count) = reader.ReadLine()
                Dim xValB(7) As String
                xValB(6) = Mid(FileLines(Count), 16, 2) 'Total
                xValB(5) = Mid(FileLines(Count), 13, 2) 'P5
                xValB(4) = Mid(FileLines(Count), 10, 2) 'P4
                xValB(3) = Mid(FileLines(Count), 7, 2) 'P3
                xValB(2) = Mid(FileLines(Count), 4, 2) 'P2
                xValB(1) = Mid(FileLines(Count), 1, 2) 'P1

                ' xValC and xValD split each field into its tens digit and its units digit, so
                ' "17" becomes "1" and "7".
                Dim xValC(7) As String
                xValC(6) = Mid(xValB(6), 1, 1)
                xValC(5) = Mid(xValB(5), 1, 1)
                xValC(4) = Mid(xValB(4), 1, 1)
                xValC(3) = Mid(xValB(3), 1, 1)
                xValC(2) = Mid(xValB(2), 1, 1)
                xValC(1) = Mid(xValB(1), 1, 1)

                Dim xValD(7) As String
                xValD(6) = Mid(xValB(6), 2, 1)
                xValD(5) = Mid(xValB(5), 2, 1)
                xValD(4) = Mid(xValB(4), 2, 1)
                xValD(3) = Mid(xValB(3), 2, 1)
                xValD(2) = Mid(xValB(2), 2, 1)
                xValD(1) = Mid(xValB(1), 2, 1)

                ' The first field is capped at 10 before use: "03" gives "3" and "14" gives "10".
                Dim xValBF As String
                If Val(xValB(1)) > 10 Then
                    xValBF = "10"
                Else
                    xValBF = CStr(Val(xValB(1)))
                End If

                ' For "03 17 22 35 41" this gives sums 20, 25, 38 and 44, and differences -14,
                ' -19, -32 and -38.
                xVal(2) = CInt(Val(xValBF) + Val(xValB(2)))
                xVal_P(2) = CInt(Val(xValBF) - Val(xValB(2)))
                xVal(3) = CInt(Val(xValBF) + Val(xValB(3)))
                xVal_P(3) = CInt(Val(xValBF) - Val(xValB(3)))
                xVal(4) = CInt(Val(xValBF) + Val(xValB(4)))
                xVal_P(4) = CInt(Val(xValBF) - Val(xValB(4)))
                xVal(5) = CInt(Val(xValBF) + Val(xValB(5)))
                xVal_P(5) = CInt(Val(xValBF) - Val(xValB(5)))

                ' This runs five times, with x = 1 to 5, comparing each position's difference with
                ' field x. A sum of 20, 30, 40 or 50 skips that position altogether, and each flag
                ' it sets makes its slot fail.
                x = 1
F22_Only:
                ' In the example xVal(2) is 20, so this test is skipped for position 2 on every
                ' pass.
                If Val(xVal(2)) <> Val("20") Then
                    If Val(xVal(2)) <> Val("30") Then
                        If Val(xVal(2)) <> Val("40") Then
                            If Val(xVal(2)) <> Val("50") Then
                                If Val(xVal(2)) <> Val("50") Then
                                    If Val(xVal_P(2)) = Val(xValB(x)) Then
                                        Exclude(2) = 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                If Val(xVal(3)) <> Val("20") Then
                    If Val(xVal(3)) <> Val("30") Then
                        If Val(xVal(3)) <> Val("40") Then
                            If Val(xVal(3)) <> Val("50") Then
                                If Val(xVal(3)) <> Val("50") Then
                                    If Val(xVal_P(3)) = Val(xValB(x)) Then
                                        Exclude(4) = 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                If Val(xVal(4)) <> Val("20") Then
                    If Val(xVal(4)) <> Val("30") Then
                        If Val(xVal(4)) <> Val("40") Then
                            If Val(xVal(4)) <> Val("50") Then
                                If Val(xVal(4)) <> Val("50") Then
                                    If Val(xVal_P(4)) = Val(xValB(x)) Then
                                        Exclude(6) = 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                If Val(xVal(5)) <> Val("20") Then
                    If Val(xVal(5)) <> Val("30") Then
                        If Val(xVal(5)) <> Val("40") Then
                            If Val(xVal(5)) <> Val("50") Then
                                If Val(xVal(5)) <> Val("50") Then
                                    ' Unlike its neighbours, this test compares the sum xVal(5)
                                    ' with field x, not the difference.
                                    If Val(xVal(5)) = Val(xValB(x)) Then
                                        Exclude(7) = 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                If Val(xVal(5)) <> Val("20") Then
                    If Val(xVal(5)) <> Val("30") Then
                        If Val(xVal(5)) <> Val("40") Then
                            If Val(xVal(5)) <> Val("50") Then
                                If Val(xVal(5)) <> Val("50") Then
                                    If Val(xVal_P(5)) = Val(xValB(x)) Then
                                        Exclude(8) = 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                x = x + 1
                If x <= 5 Then GoTo F22_Only

Xpm5:

                ' For offsets y = 0 to 5 and positions x = 2 to 5, this counts sums and
                ' differences equal to some field plus y. The pass runs 24 times, so ExcludeNumber
                ' ranges from 0 to 48 and DiffMatches from 0 to 24.
                y = 0
AddSubPM:
                x = 2
Add_PM_Only:
                ' For example, with y = 3, xVal(2) = 20 equals field 2 plus 3 (17 + 3), so
                ' ExcludeNumber rises by one.
                If Val(xVal(x)) = Val(xValB(1)) + y Or Val(xVal(x)) = Val(xValB(2)) + y Or Val(xVal(x)) = Val(xValB(3)) + y Or Val(xVal(x)) = Val(xValB(4)) + y Or Val(xVal(x)) = Val(xValB(5)) + y Then
                    ExcludeNumber += 1
                End If
                If Val(xVal_P(x)) = Val(xValB(1)) + y Or Val(xVal_P(x)) = Val(xValB(2)) + y Or Val(xVal_P(x)) = Val(xValB(3)) + y Or Val(xVal_P(x)) = Val(xValB(4)) + y Or Val(xVal_P(x)) = Val(xValB(5)) + y Then
                    ExcludeNumber += 1
                End If
                ' This is the same as the difference test above, except that field 1 is compared
                ' at minus y instead of plus y. Its hits feed DiffMatches.
                If Val(xVal_P(x)) = Val(xValB(1)) - y Or Val(xVal_P(x)) = Val(xValB(2)) + y Or Val(xVal_P(x)) = Val(xValB(3)) + y Or Val(xVal_P(x)) = Val(xValB(4)) + y Or Val(xVal_P(x)) = Val(xValB(5)) + y Then
                    DiffMatches += 1
                End If

                x = x + 1
                If x <= 5 Then GoTo Add_PM_Only
                y = y + 1
                If y <= 5 Then GoTo AddSubPM

                ' Position 1 of xVal and xVal_P is 0 here, so for x = 1 these tests only hit when
                ' field 1 reads as 0.
                x = 1
SameFieldCheck:
                ' Any position whose sum or difference equals its own field sets slot 9 or slot
                ' 10, which fails that slot.
                If Val(xVal(x)) = Val(xValB(x)) Then
                    Exclude(9) = 1
                End If
                If Val(xVal_P(x)) = Val(xValB(x)) Then
                    Exclude(10) = 1
                End If
                x = x + 1
                If x <= 5 Then GoTo SameFieldCheck

Xpm163:
                ' Slot 11 passes only when ExcludeNumber is 0 to 9, 13, 17 to 20, or 22. A count
                ' of 10 or 14, for example, leaves the flag at 0 and fails the slot.
                If ExcludeNumber <= 9 Then
                    Exclude(11) = 1
                End If
                If ExcludeNumber = 13 Then
                    Exclude(11) = 1
                End If
                If ExcludeNumber >= 17 And ExcludeNumber <= 20 Then
                    Exclude(11) = 1
                End If
                If ExcludeNumber = 22 Then
                    Exclude(11) = 1
                End If

Fpm5:
                ' DiffMatches values in these bands set Exclude(12), which counts as a pass below.
                If DiffMatches <= 4 Then
                    Exclude(12) = 1
                End If
                If DiffMatches = 9 Then
                    Exclude(12) = 1
                End If
                If DiffMatches = 12 Then
                    Exclude(12) = 1
                End If
                If DiffMatches >= 17 And DiffMatches <= 21 Then
                    Exclude(12) = 1
                End If

' Slots 1 to 10 pass when their flag is still 0, while slots 11 and 12 pass when their flag was
' set. Slots 1, 3 and 5 are never flagged in this file, so they add 3 to every line's count.
Save1p5:
                'save results
                Save1(1) = Exclude(1) = 0
                Save1(2) = Exclude(2) = 0
                Save1(3) = Exclude(3) = 0
                Save1(4) = Exclude(4) = 0
                Save1(5) = Exclude(5) = 0
                Save1(6) = Exclude(6) = 0
                Save1(7) = Exclude(7) = 0
                Save1(8) = Exclude(8) = 0
                Save1(9) = Exclude(9) = 0
                Save1(10) = Exclude(10) = 0
                Save1(11) = Exclude(11) = 1
                Save1(12) = Exclude(12) = 1

                x = 1
PasTProc:
                ' The number of passing slots is added to Skip_Total, which was zeroed at the end
                ' of the previous line.
                If Save1(x) = True Then Skip_Total += 1
                x = x + 1
                If x <= 12 Then GoTo PasTProc

                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim Filter20re As String = My.Application.Info.DirectoryPath & "/Database/Answers/Filter20.txt"
                    Dim objWriter20re As New StreamWriter(Filter20re, True)
                    objWriter20re.Write(CStr(Skip_Total) & " " & vbCrLf)
                    objWriter20re.Close()
                End If

                ' The loop leaves x at 13, so FilterN(20) receives 13 for every line.
                FilterN(20) = x

                If Test_Mode Then
                    x = 1
TestQQ:
                    ' Each failing slot is logged with the line's score and slot number. For
                    ' example, "7 11" means slot 11 failed on a line that scored 7.
                    If Save1(x) = False Then
                        Dim Filter20ret As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/" & "Filter20.txt"
                        Dim objWriter20ret As New StreamWriter(Filter20ret, True)
                        objWriter20ret.Write(CStr(Skip_Total) & " " & CStr(x) & vbCrLf)
                        objWriter20ret.Close()
                    End If
                    x = x + 1
                    If x <= 12 Then GoTo TestQQ
                    Dim Filter20re As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/" & "Filter20.txt"
                    Dim objWriter20re As New StreamWriter(Filter20re, True)
                    objWriter20re.Write(CStr(Skip_Total) & "   " & xValB(1) & " " & xValB(2) & " " & xValB(3) & " " & xValB(4) & " " & xValB(5) & vbCrLf)
                    objWriter20re.Close()
                    Application.DoEvents()
                End If
NFMode:
                ' Smart-list checks without AutoSetA stop on a message box for every line.
                ' Otherwise the score is passed on through SATM(20) and the ASAF flag.
                If Not AutoSetA AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else
                    SATM(20) = CStr(Skip_Total)
                    ASAF = True
                End If

                ' A line is kept when sAF20 <= Skip_Total <= sAF20b, with both bounds inclusive;
                ' with bounds 8 and 10, scores 8, 9 and 10 match. CInt raises an exception if
                ' either box is not numeric.
                If Skip_Total >= CInt(SetAnswers.sAF20.Text) Then
                    If Skip_Total <= CInt(SetAnswers.sAF20b.Text) Then
                        Next_File = True
                        frmSYDEDEX.lblMatch.Text = "Match"
                        ResultsSave += 1
                        SavedResults(ResultsSave) = xValB(1) & " " & xValB(2) & " " & xValB(3) & " " & xValB(4) & " " & xValB(5) & " " & xValB(6)
                        With frmSYDEDEX
                            .Ft += 1
                            .lblFT.Text = CStr(.Ft)
                        End With
                    Else
                        Fnm += 1
                        With frmSYDEDEX
                            .lblMatch.Text = "No Match"
                            .lblFNM.Text = CStr(Fnm)
                            ' lblDT counts down once per rejected line, so after the pass it holds
                            ' its start value minus the rejected lines.
                            .lblDT.Text = CStr(CInt(.lblDT.Text) - 1)
                        End With
                    End If
                Else
                    Fnm += 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = CStr(Fnm)
                        .lblDT.Text = CStr(CInt(.lblDT.Text) - 1)
                    End With
                End If

                ' Within a line these counters only grow and these flags are only set. They must
                ' be cleared here, or the next line's score would include this one's.
                ExcludeNumber = 0
                DiffMatches = 0
                Skip_Total = 0
                Skip_Total_TM = 0
                x = 1
CLEARx21:
                Exclude(x) = 0
                Save1(x) = False
                x += 1
                If x <= 12 Then GoTo CLEARx21
                'save results end

                SavePlace += 1

                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = Count
                End With

                ' The field labels and the remaining time are refreshed only once every 60 lines,
                ' while the progress bar above is set on every line.
                If SavePlace >= 60 Then
                    Application.DoEvents()
                    With frmSYDEDEX
                        .lblB1.Text = xValB(1)
                        .lblB2.Text = xValB(2)
                        .lblB3.Text = xValB(3)
                        .lblB4.Text = xValB(4)
                        .lblB5.Text = xValB(5)
                        .lblB6.Text = xValB(6)
                    End With
                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If
                GoTo 1056
            End If
        End Using

        ' Only normal runs write results; smart-list and test-mode runs leave the output file
        ' untouched.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
                frmSYDEDEX.Label5.Text = "Saving Results..."
                ' Results are written under mdlPublic.Path in append mode, one saved line per row,
                ' in the order they matched.
                Dim objWriter As New StreamWriter(mdlPublic.Path & FilterFileSave, True)
                Dim s = ResultsSave
                x = 1
                While x <= s
                    objWriter.WriteLine(SavedResults(x))
                    With frmSYDEDEX.PBarMain
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = x
                    End With
                    ' Each entry is released once it has been written.
                    SavedResults(x) = Nothing
                    Application.DoEvents()
                    x = x + 1
                End While
                objWriter.Close()
            End If
        End If

        ' Without a match no file is written, so the number stays and the next filter reads the
        ' same input: lblDT goes back to that input's line count.
        If Next_File = True Then
            FilterNumber += 1
        Else
            frmSYDEDEX.lblDT.Text = CStr(FileLength)
        End If

        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        Exclude = Nothing : xVal = Nothing : xVal_P = Nothing : FileLines = Nothing : SavedResults = Nothing
        Application.DoEvents()

        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' The run ends by calling the start button's handler on frmSYDEDEX directly, with no
            ' sender.
            .CmdStartm_Click_1(Nothing, System.EventArgs.Empty)
        End With
    End Sub
End Class
End Namespace
