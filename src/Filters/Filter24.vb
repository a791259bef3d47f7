' Runs one stage of a chain of filters over six-number combinations, doing all its work inside the
' constructor. It picks an input file from the stage number and the form's check boxes, reads it
' line by line, scores each line's first five numbers against three digit rules, and keeps the
' lines whose score falls inside the range typed into SetAnswers. Kept lines are appended to this
' stage's output file, and progress and counts are shown on frmSYDEDEX as it goes. The stage
' number moves ahead only when something matched, and the stage ends by calling the form's start
' handler.
Imports System.IO

#Region " Filter#24 "

Namespace Filters
Public Class Filter24

    ''' <summary>
    ''' Creating a Filter24 runs the whole stage. It reads and changes shared state held outside
    ''' this class, such as FilterNumber, Test_Mode, Skip_Total, Save1, x and ResultsSave.
    ''' </summary>
    Sub New()

        ' The name from GetFilterFileName is replaced when SL or CA is checked. CA is tested
        ' second, so it wins when both boxes are checked.
        FilterFile = GetFilterFile.GetFilterFileName(FilterFile)

        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If

        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If

        ' These flags are only ever set to 1 inside the scoring loops, so they are cleared again
        ' after every line.
        Dim NumberHit As Integer = 0
        Dim TensHit As Integer = 0
        Dim UnitsHit As Integer = 0

        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0

        SALoad = True

        My.Application.DoEvents()

        ' Only a first stage counts its input. The count is read from CountTotal right after
        ' DbCount, and it also seeds lblDT, the running count of surviving combinations.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            'Filter Count
            DbCount(FilterFile)
            FileLength = CInt(CountTotal)
            frmSYDEDEX.lblDT.Text = CStr(FileLength)
        End If

        My.Application.DoEvents()
        frmSYDEDEX.Label5.Text = "Loading Previous values..."
        My.Application.DoEvents()
        DbCountPrevious(FilterFilePrevious)

        ' Later stages read the output of the stage before them (or its input again, if it kept
        ' none). Their size comes from the line count in lblDT, not from a fresh count.
        If FilterNumber > 1 Then
            FilterFile = String.Format("lotto_filter{0}.txt", FilterNumber - 1)
            FileLength = CInt(frmSYDEDEX.lblDT.Text)
        End If

        ' This clamp comes after the counting step, so a stage number of 0 or below is counted
        ' like a first stage and then saves as lotto_filter1.txt.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If

        My.Application.DoEvents()

        Next_File = False

        FilterFileSave = String.Format("lotto_filter{0}.txt", FilterNumber)

        FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)

        ' The previous output is deleted only when SL is unchecked and test mode is off.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked AndAlso Not Test_Mode Then If System.IO.File.Exists(FileDel) = True Then System.IO.File.Delete(FileDel)

        ' Both test-mode logs are only ever appended to, so they are cleared at the start of each
        ' run.
        If Test_Mode Then

            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter24.txt"
            If System.IO.File.Exists(FileDel) = True Then System.IO.File.Delete(FileDel)

        End If

        If Test_Mode Then

            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter24.txt"
            If System.IO.File.Exists(FileDel) = True Then System.IO.File.Delete(FileDel)

        End If

        ' Each line's score is appended to this answers file, so it starts empty on every run with
        ' CA checked.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then

            FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter24.txt"
            If System.IO.File.Exists(FileDel) = True Then System.IO.File.Delete(FileDel)

        End If

        frmSYDEDEX.lblFilterName.Text = "(Fibonacci Filter)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        My.Application.DoEvents()

        ' Both arrays run from 0 to FileLength, and lines are stored from index 1. The input must
        ' therefore have no more than FileLength lines.
        Dim LoadFilterFromMemory(FileLength) As String
        Dim Results(FileLength) As String
        Dim ComboT As Integer

        My.Application.DoEvents()

        ComboT = 0

        ' Test mode reads a fixed test list, but the arrays keep the size worked out earlier.
        If Test_Mode Then FilterFile = "Smart_List--(Test).txt"

        Using inStream As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
            Do While inStream.Peek >= 0
                ' In test mode, both Last15 passes run once for every line, before that line is
                ' read.
                If Test_Mode Then
                    TestModeiCount += 1
                    TestModeiCount_T += 1
                    Dim FirstPass As New Last15
                    FirstPass.Last15WithSingles()
                    Dim SecondPass As New Last15SecondPass
                    SecondPass.Last15WithSingles_Second_Pass()
                End If
                ComboT += 1
                LoadFilterFromMemory(ComboT) = inStream.ReadLine
                Dim Ball(7) As String
                ' Each line holds six two-digit numbers one character apart, at columns 1, 4, 7,
                ' 10, 13 and 16; Ball(1) to Ball(6) take them in order.
                Ball(6) = Mid(LoadFilterFromMemory(ComboT), 16, 2)
                Ball(5) = Mid(LoadFilterFromMemory(ComboT), 13, 2)
                Ball(4) = Mid(LoadFilterFromMemory(ComboT), 10, 2)
                Ball(3) = Mid(LoadFilterFromMemory(ComboT), 7, 2)
                Ball(2) = Mid(LoadFilterFromMemory(ComboT), 4, 2)
                Ball(1) = Mid(LoadFilterFromMemory(ComboT), 1, 2)
                Dim Tens(7) As String
                ' Mid counts from 1. For "07", the tens digit is "0" and the units digit is "7".
                Tens(1) = Mid(Ball(1), 1, 1)
                Tens(2) = Mid(Ball(2), 1, 1)
                Tens(3) = Mid(Ball(3), 1, 1)
                Tens(4) = Mid(Ball(4), 1, 1)
                Tens(5) = Mid(Ball(5), 1, 1)
                Tens(6) = Mid(Ball(6), 1, 1)
                Dim Units(7) As String
                Units(1) = Mid(Ball(1), 2, 1)
                Units(2) = Mid(Ball(2), 2, 1)
                Units(3) = Mid(Ball(3), 2, 1)
                Units(4) = Mid(Ball(4), 2, 1)
                Units(5) = Mid(Ball(5), 2, 1)
                Units(6) = Mid(Ball(6), 2, 1)
                My.Application.DoEvents()

                ' Only Ball(1) to Ball(5) are scored; Ball(6) is read for saving and display. Any single
                ' hit sets the flag, so rule one is met if at least one of the five numbers is in
                ' the list.
                x = 1
                Do While x <= 5
                    Select Case Val(Ball(x))
                        ' Val turns "03" into 3. A blank slot from a short line gives 0, which
                        ' matches no case.
                        Case 01, 02, 03, 05, 08, 09, 13, 14, 21, 22, 23, 33, 34, 35, 36, 41, 42, 43, 44, 47, 51, 55, 56, 57, 59, 62, 64, 67, 68, 69
                            NumberHit = 1
                    End Select
                    x += 1
                Loop

                ' Units holds the units digit of each number. For "15", Units is "5", which meets
                ' this rule.
                x = 1
                Do While x <= 5
                    Select Case Val(Units(x))
                        Case 1, 2, 3, 5, 7, 8
                            UnitsHit = 1
                    End Select
                    x += 1
                Loop

                ' Tens holds the tens digit. For "15", Tens is "1", which also meets this rule.
                x = 1
                ' For "04 10 20 46 60 61", no number is in the list and no units digit meets its
                ' rule. Only tens digit 1 hits, so the score is 1.
                Do While x <= 5
                    Select Case Val(Tens(x))
                        Case 01, 02, 03, 05, 08
                            TensHit = 1
                    End Select
                    x += 1
                Loop

                ' Save1 follows rule order: 1 is the whole number, 2 is the tens digit and 3 is
                ' the units digit.
                Save1(1) = If(NumberHit = 1, True, False)
                Save1(2) = If(TensHit = 1, True, False)
                Save1(3) = If(UnitsHit = 1, True, False)

                ' Skip_Total counts the rules met, from 0 to 3. For "03 14 27 40 52 60", the
                ' number 03 is in the list, tens digit 1 hits and units digit 3 hits, so the score
                ' is 3.
                x = 1
                Do While x <= 3
                    If Save1(x) = True Then Skip_Total += 1
                    x += 1
                Loop

                ' With CA checked, every line's score is appended to the answers file, whether or
                ' not the line is kept.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then

                    Dim FileX As String = My.Application.Info.DirectoryPath & "/Database/Answers/Filter24.txt"

                    Dim W As StreamWriter
                    W = New StreamWriter(FileX, True)
                    W.Write(CStr(Skip_Total) & " " & vbCrLf)
                    W.Close()

                End If

                FilterN(24) = x

                ' Test mode writes one failed record for each unmet rule, tagged with its rule
                ' number from 1 to 3. It then logs the score and the five scored numbers.
                If Test_Mode Then

                    x = 1
                    Do Until x = 4

                        If Not Save1(x) Then

                            Dim FileX As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter24.txt"

                            Dim W As StreamWriter
                            W = New StreamWriter(FileX, True)

                            W.Write(CStr(Skip_Total) & " " & CStr(x) & vbCrLf)

                            W.Close()

                        End If

                        x += 1

                    Loop

                    Dim FileX_T As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter24.txt"

                    Dim W_T As StreamWriter
                    W_T = New StreamWriter(FileX_T, True)

                    W_T.Write(CStr(Skip_Total) & "   " & Ball(1) & " " & Ball(2) & " " & Ball(3) & " " & Ball(4) & " " & Ball(5) & vbCrLf)

                    W_T.Close()

                    My.Application.DoEvents()

                End If

                ' SATM(24) holds the score of the latest line. With SL checked and AutoSetA off,
                ' the score is shown in a message box for every line instead.
                If Not AutoSetA Then

                    If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then

                        MsgBox(Skip_Total)
                    Else
                        SATM(24) = CStr(Skip_Total)
                        ASAF = True

                    End If

                Else
                    'Storage of Theoretical --SATM() = Auto Answers Theoretically
                    SATM(24) = CStr(Skip_Total)
                    ASAF = True

                End If

                ' The range is inclusive, and CInt raises an error if either box is not numeric.
                ' With bounds 2 and 3, the score-3 example above is kept and the score-1 example
                ' is dropped.
                If Skip_Total >= CInt(SetAnswers.sAF24.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF24b.Text) Then
                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match"
                    ResultsSave = ResultsSave + 1
                    ' A kept line is rebuilt as six numbers separated by single spaces, which is
                    ' the column layout parsed above.
                    Results(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", Ball(1), Ball(2), Ball(3), Ball(4), Ball(5), Ball(6))
                    With frmSYDEDEX
                        .Ft += 1
                        .lblFT.Text = CStr(.Ft)
                    End With

                Else
                    Fnm = Fnm + 1
                    frmSYDEDEX.lblMatch.Text = "No Match"
                    frmSYDEDEX.lblFNM.Text = CStr(Fnm)
                    ' Each dropped line lowers lblDT by one. The next stage reads this value as
                    ' its FileLength.
                    frmSYDEDEX.lblDT.Text = CStr(Val(frmSYDEDEX.lblDT.Text) - 1)
                End If

                ' Save1 entries are only ever set, so all three are cleared before the next line
                ' is scored.
                x = 1
                Do Until x = 4
                    Save1(x) = False
                    x += 1
                Loop

                NumberHit = 0
                UnitsHit = 0
                TensHit = 0

                Skip_Total = 0
                Skip_Total_TM = 0

                ' The progress bar tracks lines read against the counted length.
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = ComboT
                End With
                My.Application.DoEvents()
                SavePlace = SavePlace + 1
                ' The ball labels and remaining time are refreshed only once every 60 lines, which
                ' limits the work done on the form.
                If SavePlace >= 60 Then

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

                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)

                End If

            Loop
        End Using

        ' Results are saved only when SL and TM are both unchecked. The writer appends, and it
        ' writes exactly ResultsSave lines.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then

            If frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
                frmSYDEDEX.Label5.Text = "Saving Results..."

                Dim FileX As String = String.Format("{0}{1}", mdlPublic.Path, FilterFileSave)
                Dim W As StreamWriter

                W = New StreamWriter(FileX, True)

                Dim I As Integer = ResultsSave
                x = 1

                Do Until x > I
                    W.WriteLine(Results(x))
                    With frmSYDEDEX.PBarMain
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = x
                    End With

                    ' Each entry is cleared once it has been written.
                    Results(x) = Nothing

                    My.Application.DoEvents()

                    With frmSYDEDEX.PBarMain
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = x
                    End With
                    x += 1
                Loop
                W.Close()

            End If

        End If

        ' The stage number moves ahead only if at least one combination matched. Otherwise the
        ' next stage reads this stage's input again, so lblDT, lowered for each dropped
        ' combination, is put back to the input's line count.
        If Next_File = True Then FilterNumber = FilterNumber + 1 Else frmSYDEDEX.lblDT.Text = CStr(FileLength)

        ' After cleaning up, the stage calls the form's start handler with no sender and empty
        ' arguments.
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."

        Erase LoadFilterFromMemory
        Erase Results
        My.Application.DoEvents()

        With frmSYDEDEX

            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False

            .CmdStartm_Click_1(Nothing, EventArgs.Empty)

        End With

    End Sub

End Class
End Namespace

#End Region
