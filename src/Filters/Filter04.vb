' Runs one stage of a chain of line filters over a text database of lotto lines, and does all of
' it inside the Filter04 constructor. It picks the input file from the stage number and the form's
' SmartList and common-answers check boxes. It then reads each line, cuts it into two-character
' numbers, and scores how many of twelve neighbour checks against the shared BothLastA values
' fail. Lines whose score lies in the inclusive range typed into SetAnswers' sAF4 and sAF4b boxes
' are buffered and then appended to lotto_filter{FilterNumber}.txt. Progress and counts go to
' frmSYDEDEX labels, and at the end the form's start handler is called.
Namespace Filters
Public Class Filter04
    Sub New()
        FilterFile = GetFilterFile.GetFilterFileName(FilterFile)
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If
        'SmartList Test Mode 
        '=============================COMMON ANSWERS====================================
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            ' This box is checked after the SmartList box, so if both are ticked this file wins
            ' and FilterNumber is 1.
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If
        'main ca
        '=======================================

        My.Application.DoEvents()
        ' For the first stage the line count comes from DbCount, which leaves it in the shared
        ' CountTotal. lblDT then shows that count, and later stages read it back.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            MdlFileLength.DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength
        End If
        ' Later stages read the previous stage's output and take its length from lblDT, which
        ' rejections kept current by decrementing. For example, FilterNumber 3 reads
        ' lotto_filter2.txt.
        If FilterNumber > 1 Then
            FilterFile = "lotto_filter" & (FilterNumber - 1) & ".txt"
            FileLength = frmSYDEDEX.lblDT.Text
        End If
        ' A negative stage number still reads the file chosen above, but its results are saved to
        ' lotto_filter0.txt.
        If FilterNumber < 0 Then FilterNumber = 0
        'reset display number
        My.Application.DoEvents()

        '=======================FILTER INFORMATION INPUT=============================
        'Filter Save 
        Next_File = False
        FilterFileSave = "lotto_filter" & FilterNumber & ".txt"
        'Filter Save
        FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
        ' This stage's old output is removed because results are appended to it later. SmartList
        ' and test runs leave it in place.
        If (frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked) AndAlso Test_Mode = False AndAlso System.IO.File.Exists(FileDel) Then System.IO.File.Delete(FileDel)
        'Filter Delete

        '==============================TEST MODE==================================

        If Test_Mode = True Then
            'TestMode Results Delete
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter4.txt"
            If System.IO.File.Exists(FileDel) = True Then System.IO.File.Delete(FileDel)
        End If
        If Test_Mode = True Then
            'TestMode Failed Results Delete
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter4.txt"
            If System.IO.File.Exists(FileDel) = True Then System.IO.File.Delete(FileDel)
        End If

        '=============================COMMON ANSWERS====================================

        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            'CA Results Delete
            FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter4.txt"
            If System.IO.File.Exists(FileDel) = True Then System.IO.File.Delete(FileDel)
        End If
        'main ca
        '=======================================
        frmSYDEDEX.lblFilterName.Text = "(Leap Frog)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        'Destructive Circuit=============================================================================
        'test mode
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        SALoad = True
        My.Application.DoEvents()
        'test mode

        Dim Hits(20) As Integer
        Dim FilterA(11) As String
        ' Both arrays are indexed from 1 with slot 0 left empty, so FileLength+1 elements hold
        ' FileLength lines.
        Dim ResultsA(FileLength) As String
        Dim ToCheck1(FileLength) As String
        Dim ToCheck1Place As Integer = 0

        '=======================START FILE READ================================(FILTER)
        If Test_Mode = True Then
            ' Test mode swaps the input file after the line count was already taken from the file
            ' chosen earlier.
            FilterFile = "Smart_List--(Test).txt"
        End If
        Using Reader As System.IO.StreamReader = New System.IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
            While Reader.Peek >= 0
                ' In test mode both Last15 passes run before each line is scored.
                If Test_Mode = True Then
                    '----------------SMARTLIST--------------
                    TestModeiCount = TestModeiCount + 1
                    TestModeiCount_T = TestModeiCount_T + 1
                    '----------------/SMARTLIST--------------
                    Dim firstPass = New Last15
                    firstPass.Last15WithSingles()
                    'Last 15
                    Dim secondPass = New Last15SecondPass
                    secondPass.Last15WithSingles_Second_Pass()
                End If
                '=================================================================================
                ToCheck1Place += 1
                ToCheck1(ToCheck1Place) = Reader.ReadLine()
                ' Lines are fixed-width, with six two-character numbers at columns 1, 4, 7, 10, 13
                ' and 16. For example, "05 12 23 34 45 06" gives DBSplitEval(1)="05" through
                ' DBSplitEval(6)="06".
                Dim DBSplitEval(7) As String
                DBSplitEval(6) = Mid(ToCheck1(ToCheck1Place), 16, 2)
                DBSplitEval(5) = Mid(ToCheck1(ToCheck1Place), 13, 2)
                DBSplitEval(4) = Mid(ToCheck1(ToCheck1Place), 10, 2)
                DBSplitEval(3) = Mid(ToCheck1(ToCheck1Place), 7, 2)
                DBSplitEval(2) = Mid(ToCheck1(ToCheck1Place), 4, 2)
                DBSplitEval(1) = Mid(ToCheck1(ToCheck1Place), 1, 2)
                'DB
                'SL Determining Skip Value

                Dim LastGameA() As String = {Nothing, Mid(DBSplitEval(1), 1, 1), Mid(DBSplitEval(2), 1, 1), Mid(DBSplitEval(3), 1, 1), Mid(DBSplitEval(4), 1, 1), Nothing, Nothing, Nothing}
                LastGameA(5) = Mid(DBSplitEval(5), 1, 1)
                'SL Last_Game_Values
                LastGameA = {Nothing, Mid(DBSplitEval(1), 2, 1), Mid(DBSplitEval(2), 2, 1), Mid(DBSplitEval(3), 2, 1), Mid(DBSplitEval(4), 2, 1), Nothing, Nothing, Nothing}
                LastGameA(5) = Mid(DBSplitEval(5), 2, 1)
                'SL Last_Game_Values
                'Cycle+---------------Determines Next Game-/Singles P5--------------/
                FilterA(1) = Math.Abs(Val(DBSplitEval(1)) - 1) 'lower -1 Math.ABS(72-1) =71
                FilterA(6) = Math.Abs(Val(DBSplitEval(1)) + 1) 'raise +1 Math.ABS(72+1) =73
                FilterA(2) = Math.Abs(Val(DBSplitEval(2)) - 1) 'lower -1 Math.ABS(72-1) =71
                FilterA(7) = Math.Abs(Val(DBSplitEval(2)) + 1) 'raise +1 Math.ABS(72+1) =73
                FilterA(3) = Math.Abs(Val(DBSplitEval(3)) - 1) 'lower -1 Math.ABS(72-1) =71
                FilterA(8) = Math.Abs(Val(DBSplitEval(3)) + 1) 'raise +1 Math.ABS(72+1) =73
                FilterA(4) = Math.Abs(Val(DBSplitEval(4)) - 1) 'lower -1 Math.ABS(72-1) =71
                FilterA(9) = Math.Abs(Val(DBSplitEval(4)) + 1) 'raise +1 Math.ABS(72+1) =73
                FilterA(5) = Math.Abs(Val(DBSplitEval(5)) - 1) 'lower -1 Math.ABS(72-1) =71
                FilterA(10) = Math.Abs(Val(DBSplitEval(5)) + 1) 'raise +1 Math.ABS(72+1) =73
                'Cycle+
                If Val(BothLastA(1)) = Val(FilterA(1)) Then Hits(1) = 1
                If Val(BothLastA(3)) = Val(FilterA(3)) Then Hits(2) = 1
                If Val(BothLastA(4)) = Val(FilterA(4)) Then Hits(3) = 1
                If Val(BothLastA(2)) = Val(FilterA(1)) Then Hits(4) = 1
                If Val(BothLastA(3)) = Val(FilterA(1)) Then Hits(5) = 1
                If Val(BothLastA(4)) = Val(FilterA(1)) Then Hits(6) = 1
                If Val(BothLastA(5)) = Val(FilterA(1)) Then Hits(7) = 1
                If Val(BothLastA(3)) = Val(FilterA(2)) Then Hits(8) = 1
                If Val(BothLastA(4)) = Val(FilterA(2)) Then Hits(9) = 1
                If Val(BothLastA(5)) = Val(FilterA(2)) Then Hits(10) = 1
                If Val(BothLastA(4)) = Val(FilterA(3)) Then Hits(11) = 1
                If Val(BothLastA(5)) = Val(FilterA(3)) Then Hits(12) = 1
                '====================================================================================
                Save1(1) = Hits(1) = 0
                Save1(2) = Hits(2) = 0
                Save1(3) = Hits(3) = 0
                Save1(4) = Hits(4) = 0
                Save1(5) = Hits(5) = 0
                Save1(6) = Hits(6) = 0
                Save1(7) = Hits(7) = 0
                Save1(8) = Hits(8) = 0
                Save1(9) = Hits(9) = 0
                Save1(10) = Hits(10) = 0
                Save1(11) = Hits(11) = 0
                Save1(12) = Hits(12) = 0

                ' Skip_Total counts the misses, so it runs from 0 (all twelve hit) to 12 (none
                ' hit). The count relies on Skip_Total having been zeroed after the previous line.
                x = 1

                Do
                    If Save1(x) = True Then
                        Skip_Total += 1
                    End If
                    x += 1
                Loop Until x > 12
                ' Common-answers mode appends the score and the first five numbers to
                ' Answers/Filter4.txt, opening and closing the file for every line.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim FileName As String = My.Application.Info.DirectoryPath & "/Database/Answers/Filter4.txt"
                    Dim TotalFileWrite As System.IO.StreamWriter = New System.IO.StreamWriter(FileName, True)
                    TotalFileWrite.Write(Skip_Total & " " & DBSplitEval(1) & " " & DBSplitEval(2) & " " & DBSplitEval(3) & " " & DBSplitEval(4) & " " & DBSplitEval(5) & Chr(13) & Chr(10))
                    TotalFileWrite.Close()
                End If
                'main ca
                FilterN(4) = x

                ' Test mode writes each check number that hit (Save1 False) together with the
                ' score to the Failed file. It then writes the score and the numbers to
                ' TestMode/Filter4.txt.
                If Test_Mode = True Then
                    x = 1
                    Do
                        If Save1(x) = False Then
                            Dim FailedFileName As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter4.txt"
                            Dim FailedFileWrite As System.IO.StreamWriter = New System.IO.StreamWriter(FailedFileName, True)
                            FailedFileWrite.Write(Skip_Total & " " & x & Chr(13) & Chr(10))
                            FailedFileWrite.Close()
                        End If
                        x += 1
                    Loop Until x > 12
                    Dim FileName As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter4.txt"
                    Dim TotalFileWrite As System.IO.StreamWriter = New System.IO.StreamWriter(FileName, True)
                    TotalFileWrite.Write(Skip_Total & "   " & DBSplitEval(1) & " " & DBSplitEval(2) & " " & DBSplitEval(3) & " " & DBSplitEval(4) & " " & DBSplitEval(5) & " " & Chr(13) & Chr(10))
                    TotalFileWrite.Close()
                    My.Application.DoEvents()
                End If

                ' In SmartList mode without AutoSetA, a message box shows the score for every
                ' line. Otherwise the score is stored in SATM(4) and ASAF is set.
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else
                    SATM(4) = Skip_Total
                    ASAF = True
                End If

                ' Both bounds are read from the SetAnswers text boxes on every line, and both are
                ' inclusive; for example, 3 and 5 keep scores 3, 4 and 5. CInt throws if a box is
                ' not numeric.
                If (Skip_Total >= CInt(SetAnswers.sAF4.Text)) AndAlso (Skip_Total <= CInt(SetAnswers.sAF4b.Text)) Then
                    ' Next_File records that at least one line was kept, which decides at the end
                    ' whether the stage number advances.
                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match"
                    ResultsSave += 1
                    ResultsA(ResultsSave) = $"{DBSplitEval(1)} {DBSplitEval(2)} {DBSplitEval(3)} {DBSplitEval(4)} {DBSplitEval(5)} {DBSplitEval(6)}"
                    With frmSYDEDEX
                        .Ft += 1
                        .lblFT.Text = .Ft
                    End With
                    'lotto_filtern.txt

                Else

                    Fnm = Fnm + 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        'It displays how many lotterys numbers is left in the database
                        .lblDT.Text = CStr(Val(.lblDT.Text) - 1)
                    End With
                    'It displays how many lotterys numbers is left in the database
                    '--------------------------------------------------------------------------------
                End If


                ' Per-line state is reset here (hit flags, score and its test-mode twin) so that
                ' each line is scored on its own.
                x = 1
                Do
                    Save1(x) = False
                    Hits(x) = 0
                    x += 1
                Loop Until x > 12
                Skip_Total = 0
                Skip_Total_TM = 0
                'This will buffer the text display to slow down the display process
                SavePlace += 1
                ' The progress bar moves on every line, measured against the line count taken
                ' before reading.
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = ToCheck1Place
                End With
                'This will buffer the text display to slow down the display process
                If SavePlace >= 60 Then
                    ' The numbers and the remaining time are redrawn only every 60 lines, which
                    ' keeps the display from slowing the loop.
                    My.Application.DoEvents()
                    With frmSYDEDEX
                        .lblB1.Text = DBSplitEval(1)
                        .lblB2.Text = DBSplitEval(2)
                        .lblB3.Text = DBSplitEval(3)
                        .lblB4.Text = DBSplitEval(4)
                        .lblB5.Text = DBSplitEval(5)
                        .lblB6.Text = DBSplitEval(6)
                    End With
                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If

            End While
        End Using
        ' Results are written only when neither the SmartList box nor the test-mode box is ticked.
        ' Kept lines are appended in input order, and each slot is cleared after it is written.
        If (frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked) AndAlso (frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked) Then
            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Saving Results..."
            Dim FileWriter As System.IO.StreamWriter = New System.IO.StreamWriter(Path & FilterFileSave, True)
            Dim Limit As Integer = ResultsSave
            x = 1
            Do While x <= Limit
                FileWriter.WriteLine(ResultsA(x))
                With frmSYDEDEX.PBarMain
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                End With
                ResultsA(x) = Nothing
                My.Application.DoEvents()
                x = x + 1
            Loop
            FileWriter.Close()
        End If
        'end


        'clean function
        ' With no line kept the next stage reads this stage's input, so lblDT is put back to its
        ' count.
        If Next_File = True Then FilterNumber += 1 Else frmSYDEDEX.lblDT.Text = FileLength
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."

        ' Dropping the arrays releases the buffered lines before control returns to the form.
        ToCheck1 = Nothing
        ResultsA = Nothing
        FilterA = Nothing
        Hits = Nothing
        My.Application.DoEvents()
        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Calling the start button's handler hands control back to the form, which sees the
            ' updated FilterNumber when it runs the next stage.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With
        My.Application.DoEvents()
    End Sub
End Class
End Namespace
