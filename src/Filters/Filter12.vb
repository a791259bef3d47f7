' Runs one stage of a chain of line filters over a text database whose lines hold six two-digit
' numbers, scoring each line on consecutive-number patterns and keeping lines whose score falls in
' a range typed on the SetAnswers form. All the work happens in the constructor. It picks the
' input file from FilterNumber and the form's check boxes, clears old output files, then streams
' the input one line at a time. Each line is split into numbers and digits and tested against
' seven conditions, and the count of conditions met is checked against the range. In a normal run
' the matching lines are buffered and written to lotto_filter{FilterNumber}.txt, and then the
' form's start handler is called to go on.
Imports System.IO

Namespace Filters
Public Class Filter12
    Sub New()
        FilterFile = GetFilterFile.GetFilterFileName(FilterFile)

        ' When both boxes are checked, the CA line runs second, so its file wins. Either box also
        ' forces FilterNumber to 1, which sends the run into the database-count branch below.
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then FilterFile = "Smart_List_Test.txt" : FilterNumber = 1
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then FilterFile = "lotto_filter30.txt" : FilterNumber = 1

        Dim PrimeSingle As Boolean = False
        Dim ConsecutiveNumbers As Integer = 0
        Dim Consecutive2nd As Integer = 0
        Skip_Total = 0
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        SALoad = True

        My.Application.DoEvents()

        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            ' For a first stage, FileLength comes from counting the source file. Later stages
            ' trust lblDT, which the previous stage left holding the number of lines it kept.
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength
        End If
        If FilterNumber > 1 Then
            ' A later stage reads the file the previous stage wrote, so stage 3 reads
            ' lotto_filter2.txt.
            FilterFile = $"lotto_filter{FilterNumber - 1}.txt"
            FileLength = CInt(frmSYDEDEX.lblDT.Text)
        End If
        If FilterNumber < 1 Then FilterNumber = 1

        My.Application.DoEvents()

        Dim doomedtwins As Integer
        Next_File = False

        FilterFileSave = $"lotto_filter{FilterNumber}.txt"
        FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Not Test_Mode Then
                ' The output is opened in append mode later, so it must be deleted here or old
                ' results would pile up. Smart-list and test runs skip the delete because they
                ' never write it.
                If File.Exists(FileDel) Then File.Delete(FileDel)
            End If
        End If

        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter12.txt"
            If File.Exists(FileDel) Then File.Delete(FileDel)
        End If

        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter12.txt"
            If File.Exists(FileDel) Then File.Delete(FileDel)
        End If

        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter12.txt"
            If File.Exists(FileDel) Then File.Delete(FileDel)
        End If

        frmSYDEDEX.lblFilterName.Text = "(Consecutive Numbers)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"

        Dim Combo(3) As Integer
        ' VB sizes these with upper bound FileLength and the loop stores from index 1. The input
        ' must therefore hold no more than FileLength lines.
        Dim String_S1(FileLength) As String
        Dim String_S2(FileLength) As String
        Dim i As Integer = 0
        If Test_Mode Then FilterFile = "Smart_List--(Test).txt"
        Using FiltSR As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)

            While FiltSR.Peek <> -1
                ' In test mode, each line first bumps both test counters and runs both Last15
                ' passes.
                If Test_Mode Then
                    TestModeiCount += 1
                    TestModeiCount_T += 1
                    Dim Last15 As New Last15
                    Last15.Last15WithSingles()
                    Dim Last15SecondPass As New Last15SecondPass
                    Last15SecondPass.Last15WithSingles_Second_Pass()
                End If

                i += 1
                String_S1(i) = FiltSR.ReadLine
                Dim B(7) As String
                ' Fields are read at fixed columns 1, 4, 7, 10, 13 and 16, so the line "01 02 03
                ' 15 24 33" gives B(1)="01" up to B(6)="33". A short line yields empty fields,
                ' which Val reads as 0.
                B(6) = Mid(String_S1(i), 16, 2)
                B(5) = Mid(String_S1(i), 13, 2)
                B(4) = Mid(String_S1(i), 10, 2)
                B(3) = Mid(String_S1(i), 7, 2)
                B(2) = Mid(String_S1(i), 4, 2)
                B(1) = Mid(String_S1(i), 1, 2)

                Dim FirstDigA(7) As String
                FirstDigA(1) = Mid(B(1), 1, 1)
                FirstDigA(2) = Mid(B(2), 1, 1)
                FirstDigA(3) = Mid(B(3), 1, 1)
                FirstDigA(4) = Mid(B(4), 1, 1)
                FirstDigA(5) = Mid(B(5), 1, 1)
                FirstDigA(6) = Mid(B(6), 1, 1)
                Dim SecondDigA(7) As String
                SecondDigA(1) = Mid(B(1), 2, 1)
                SecondDigA(2) = Mid(B(2), 2, 1)
                SecondDigA(3) = Mid(B(3), 2, 1)
                SecondDigA(4) = Mid(B(4), 2, 1)
                SecondDigA(5) = Mid(B(5), 2, 1)
                SecondDigA(6) = Mid(B(6), 2, 1)
                frmSYDEDEX.lblFilterName.Text = "(Consecutive Numbers)"

                'trips
                If Val(B(1)) + 1 = Val(B(2)) AndAlso Val(B(2)) + 1 = Val(B(3)) Then Combo(1) = 1
                ' Each flag marks three rising consecutive numbers starting at position 1, 2 or 3.
                ' B(6) is never part of a triple.
                If Val(B(2)) + 1 = Val(B(3)) AndAlso Val(B(3)) + 1 = Val(B(4)) Then Combo(2) = 1
                If Val(B(3)) + 1 = Val(B(4)) AndAlso Val(B(4)) + 1 = Val(B(5)) Then Combo(3) = 1

                'first digits
                If Val(FirstDigA(1)) + 1 = Val(FirstDigA(2)) Then ConsecutiveNumbers += 1
                ' Pairs are weighted by repetition: 1-2 counts once, 2-3 twice, and 3-4 and 4-5
                ' three times each. So the total runs from 0 to 9.
                If Val(FirstDigA(2)) + 1 = Val(FirstDigA(3)) Then ConsecutiveNumbers += 1
                If Val(FirstDigA(3)) + 1 = Val(FirstDigA(4)) Then ConsecutiveNumbers += 1
                If Val(FirstDigA(4)) + 1 = Val(FirstDigA(5)) Then ConsecutiveNumbers += 1
                If Val(FirstDigA(2)) + 1 = Val(FirstDigA(3)) Then ConsecutiveNumbers += 1
                If Val(FirstDigA(3)) + 1 = Val(FirstDigA(4)) Then ConsecutiveNumbers += 1
                If Val(FirstDigA(4)) + 1 = Val(FirstDigA(5)) Then ConsecutiveNumbers += 1
                If Val(FirstDigA(3)) + 1 = Val(FirstDigA(4)) Then ConsecutiveNumbers += 1
                If Val(FirstDigA(4)) + 1 = Val(FirstDigA(5)) Then ConsecutiveNumbers += 1

                'second digits
                If Val(SecondDigA(1)) + 1 = Val(SecondDigA(2)) Then Consecutive2nd += 1
                ' Second digits are weighted too: 1-2 once, and 2-3, 3-4 and 4-5 twice each. Two
                ' more checks compare number 2's digit plus one against numbers 4 and 5.
                If Val(SecondDigA(2)) + 1 = Val(SecondDigA(3)) Then Consecutive2nd += 1
                If Val(SecondDigA(3)) + 1 = Val(SecondDigA(4)) Then Consecutive2nd += 1
                If Val(SecondDigA(4)) + 1 = Val(SecondDigA(5)) Then Consecutive2nd += 1
                If Val(SecondDigA(2)) + 1 = Val(SecondDigA(3)) Then Consecutive2nd += 1
                If Val(SecondDigA(2)) + 1 = Val(SecondDigA(4)) Then Consecutive2nd += 1
                If Val(SecondDigA(2)) + 1 = Val(SecondDigA(5)) Then Consecutive2nd += 1
                If Val(SecondDigA(3)) + 1 = Val(SecondDigA(4)) Then Consecutive2nd += 1
                If Val(SecondDigA(4)) + 1 = Val(SecondDigA(5)) Then Consecutive2nd += 1

                ' Each Save1 flag is True when its condition holds, and the score counts the True
                ' flags. For "01 02 03 15 24 33", Combo(1) is 1, the first-digit count is 6 and
                ' the second-digit count is 3. Only flag 1 fails, so Skip_Total is 6.
                Save1(1) = (Combo(1) = 0)
                Save1(2) = (Combo(2) = 0)
                Save1(3) = (Combo(3) = 0)
                Save1(4) = (ConsecutiveNumbers <= 9)
                Save1(5) = (Consecutive2nd <= 5)
                Save1(6) = (doomedtwins = 0)
                Save1(7) = PrimeSingle = False

                x = 1
                Do
                    If Save1(x) Then Skip_Total += 1
                    x += 1
                Loop Until x > 7

                ' With CA checked, each line's score is appended to the answers file in input
                ' order.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim FileToWrite As String = $"{My.Application.Info.DirectoryPath}/Database/Answers/Filter12.txt"
                    Using FileToWriteSR As New StreamWriter(FileToWrite, True)
                        FileToWriteSR.Write(Skip_Total & " " & vbNewLine)
                    End Using
                End If

                ' After the counting loop, x always equals 8 here.
                FilterN(12) = x
                If Test_Mode Then
                    x = 1
                    Do
                        ' Writes one failure line per failed condition, giving the score and the
                        ' condition's index 1 to 7.
                        If Not Save1(x) Then
                            FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter12.txt"
                            Using SR As New StreamWriter(FileDel, True)
                                SR.Write(Skip_Total & " " & x & vbNewLine)
                            End Using
                        End If
                        x += 1
                    Loop Until x > 7
                    FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter12.txt"
                    Using SR As New StreamWriter(FileDel, True)
                        SR.Write(Skip_Total & "   " & B(1) & " " & B(2) & " " & B(3) & " " & B(4) & " " & B(5) & vbNewLine)
                    End Using
                    My.Application.DoEvents()
                End If

                ' The colon keeps both statements inside the Else, so SATM(12) and ASAF are set
                ' only when the message box is not shown.
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then MsgBox(Skip_Total) Else SATM(12) = Skip_Total : ASAF = True

                ' Both bounds count as a match. CInt throws if either range box holds non-numeric
                ' text.
                If Skip_Total >= CInt(SetAnswers.sAF12.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF12b.Text) Then
                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match"
                    ResultsSave += 1
                    ' Matched lines are rebuilt with single spaces between the six fields,
                    ' whatever separators the input used.
                    String_S2(ResultsSave) = $"{B(1)} {B(2)} {B(3)} {B(4)} {B(5)} {B(6)}"
                    With frmSYDEDEX
                        .Ft += 1
                        .lblFT.Text = .Ft
                    End With
                Else
                    Fnm += 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        ' lblDT counts down with each rejected line, so at the end it holds the
                        ' number kept. The next stage reads it as its FileLength.
                        .lblDT.Text = CInt(.lblDT.Text) - 1
                    End With
                End If

                ' The counters live outside the loop and are only added to, so they must be
                ' cleared here. Without this, one line's pairs would leak into the next line's
                ' score.
                Combo(1) = 0
                Combo(2) = 0
                Combo(3) = 0
                PrimeSingle = False
                ConsecutiveNumbers = 0
                Consecutive2nd = 0
                Skip_Total = 0
                Skip_Total_TM = 0
                doomedtwins = 0
                x = 1
                Do
                    Save1(x) = False
                    x += 1
                Loop Until x > 7
                ' The progress bar moves on every line, but the number labels, time estimate and
                ' DoEvents run only once every 60 lines.
                SavePlace += 1
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = i
                End With
                If SavePlace >= 60 Then
                    My.Application.DoEvents()
                    With frmSYDEDEX
                        .lblB1.Text = B(1)
                        .lblB2.Text = B(2)
                        .lblB3.Text = B(3)
                        .lblB4.Text = B(4)
                        .lblB5.Text = B(5)
                        .lblB6.Text = B(6)
                    End With
                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If
            End While
        End Using

        ' The empty branches mean smart-list and test-mode runs save nothing, and only a plain run
        ' writes its matches.
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
        ElseIf frmSYDEDEX.chkBoxTM.CheckState = CheckState.Checked Then
        Else
            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Saving Results..."
            ' Matches go out in the order they were found, and each buffer slot is cleared once it
            ' is written.
            Using Writer As New StreamWriter(Path & FilterFileSave, True)
                Dim SavePoint = ResultsSave
                x = 1
                Do While x <= SavePoint
                    Writer.WriteLine(String_S2(x))
                    With frmSYDEDEX.PBarMain
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = x
                    End With
                    String_S2(x) = Nothing
                    My.Application.DoEvents()
                    x += 1
                Loop
            End Using
        End If

        ' FilterNumber advances only if at least one line matched, so the next step reads this
        ' output. Otherwise it reads this step's input again, so lblDT goes back to its line count.
        If Next_File Then FilterNumber += 1 Else frmSYDEDEX.lblDT.Text = FileLength
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        Erase String_S1
        Erase String_S2
        My.Application.DoEvents()
        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Calling the start handler directly with no sender hands control back to the form's
            ' run sequence once this stage ends.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With
    End Sub
End Class
End Namespace
