' Runs one stage of a chained line filter. It reads lines of six two-digit numbers and runs
' thirteen tests on each line against numbers held in shared arrays such as BothLast_PBA,
' FirstLastA and SecondLast_PBA. It counts the tests that pass and keeps the line when that count
' falls inside the range typed into SetAnswers. The stage number, input file and line count come
' from module state and form labels, and the stage number advances when any line is kept, so the
' next stage reads this stage's output. Form check boxes switch the input list and add per-line
' answer or test-mode logs, and at the end the form's start handler is called again.
Imports System.IO
Imports EvriDor.mdlPublic
Imports EvriDor.frmSYDEDEX
Imports EvriDor.SetAnswers


Namespace Filters
Public Class Filter08
    ''' <summary>
    ''' All the work runs in the constructor on the UI thread, so creating the object runs the whole
    ''' stage; DoEvents calls let the form repaint while it runs.
    ''' </summary>
    Public Sub New()
        FilterFile = GetFilterFileName(FilterFile)
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If
        ' This is checked after the Smart List box, so when both boxes are checked
        ' lotto_filter30.txt is the input.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If

        ' The test-mode counters start at 1 and are raised once per line read while Test_Mode is
        ' on.
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0

        My.Application.DoEvents()
        ' The first stage counts its input with DbCount and publishes the count in lblDT, which
        ' later stages read back as their length.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            DbCount(FilterFile)

            FileLength = CountTotal


            frmSYDEDEX.lblDT.Text = FileLength
        End If
        ' In a later stage lblDT holds the previous stage's count less one for each line it
        ' rejected, which is the number of lines it wrote, so FilterNumber 3 reads
        ' lotto_filter2.txt sized by that label.
        If FilterNumber > 1 Then
            FilterFile = "lotto_filter" & FilterNumber - 1 & ".txt"
            FileLength = frmSYDEDEX.lblDT.Text
        End If
        ' The clamp runs after the counting branch, so a zero or negative number has already
        ' counted FilterFile as a first stage.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If


        My.Application.DoEvents()

        Next_File = False
        Start_Total = 0
        SALoad = True


        ' This filter writes lotto_filterN.txt and the next filter reads it as FilterNumber - 1.
        ' For example, filter 3 reads lotto_filter2.txt and writes lotto_filter3.txt.
        FilterFileSave = "lotto_filter" & FilterNumber & ".txt"


        ' The output file is removed first because the save at the end appends; Smart List runs
        ' and test mode never save, so their old file is left alone.
        FileDel = My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFileSave
        If Not (frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked) Then
            If (Not Test_Mode) AndAlso File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If

        'Empty Test_Mode File
        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter8.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If
        'Empty Test_Mode File
        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter8.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If
        'Empty Answers File
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter8.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If



        ' Only Hit(1) to Hit(13) are used; they hold 0 or 1 and are reset after each line.
        Dim Hit(50) As Integer
        Dim Wc(40) As Integer


        frmSYDEDEX.lblFilterName.Text = "(Last Drawing Powerball Number)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        ' Both arrays have upper bound FileLength, and i is raised before each store, so lines go
        ' into indices 1 to FileLength and index 0 stays empty.
        Dim Fout(FileLength) As String
        Dim Results(FileLength) As String
        Dim i As Integer = 0

        ' GetFilterFileName has already chosen this list in test mode, with FilterNumber 1, so
        ' Fout and Results were sized from its own count.
        If Test_Mode Then
            FilterFile = "Smart_List--(Test).txt"
        End If

        Using MFileReader As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
            While MFileReader.Peek() >= 0
                ' In test mode both Last15 passes run again for every line read, before the line
                ' is scored.
                If Test_Mode Then
                    TestModeiCount += 1
                    TestModeiCount_T += 1
                    Dim L15 As New Last15
                    L15.Last15WithSingles()
                    Dim L15Second As New Last15SecondPass
                    L15Second.Last15WithSingles_Second_Pass()
                End If
                i += 1
                Fout(i) = MFileReader.ReadLine()
                Dim ReadF(7) As String
                ' Fields are read by fixed position, so "05 12 23 34 45 10" gives ReadF(1) = "05"
                ' up to ReadF(6) = "10"; a short line yields "" and Val then treats it as 0.
                ReadF(6) = Mid(Fout(i), 16, 2)
                ReadF(5) = Mid(Fout(i), 13, 2)
                ReadF(4) = Mid(Fout(i), 10, 2)
                ReadF(3) = Mid(Fout(i), 7, 2)
                ReadF(2) = Mid(Fout(i), 4, 2)
                ReadF(1) = Mid(Fout(i), 1, 2)
                Dim RealF(7) As String
                ' Each field is split into its units digit and tens digit, so "05" gives RealF "5"
                ' and TensF "0".
                RealF(6) = Mid(ReadF(6), 2, 1)
                RealF(5) = Mid(ReadF(5), 2, 1)
                RealF(4) = Mid(ReadF(4), 2, 1)
                RealF(3) = Mid(ReadF(3), 2, 1)
                RealF(2) = Mid(ReadF(2), 2, 1)
                RealF(1) = Mid(ReadF(1), 2, 1)
                Dim TensF(7) As String
                TensF(6) = Mid(ReadF(6), 1, 1)
                TensF(5) = Mid(ReadF(5), 1, 1)
                TensF(4) = Mid(ReadF(4), 1, 1)
                TensF(3) = Mid(ReadF(3), 1, 1)
                TensF(2) = Mid(ReadF(2), 1, 1)
                TensF(1) = Mid(ReadF(1), 1, 1)

                'Completed Group Variables

                Wc(1) = CInt(Val(BothLast_PBA(1))) + 20
                Wc(2) = CInt(Val(BothLast_PBA(3))) + 20
                Wc(3) = CInt(Val(BothLast_PBA(1))) + 21
                Wc(4) = CInt(Val(BothLast_PBA(1))) + 22
                Wc(5) = CInt(Val(BothLast_PBA(1))) + 30
                Wc(6) = CInt(Val(BothLast_PBA(3))) + 30
                Wc(7) = CInt(Val(BothLast_PBA(1))) + 31
                Wc(8) = CInt(Val(BothLast_PBA(1))) + 32
                Wc(9) = CInt(Val(BothLast_PBA(1))) + 40
                Wc(10) = CInt(Val(BothLast_PBA(2))) + 40
                Wc(11) = CInt(Val(BothLast_PBA(3))) + 41
                Wc(12) = CInt(Val(BothLast_PBA(1))) + 41
                Wc(13) = CInt(Val(BothLast_PBA(1))) + 42
                Wc(14) = CInt(Val(BothLast_PBA(1))) * 2 + 1
                Wc(15) = CInt(Val(BothLast_PBA(2))) * 2 + 1
                Wc(16) = CInt(Val(BothLast_PBA(3))) * 2 + 1
                Wc(17) = CInt(Val(BothLast_PBA(3))) * 2 'XX
                Wc(18) = CInt(Val(BothLast_PBA(4))) * 2 + 1
                Wc(19) = CInt(Val(BothLast_PBA(4))) * 2 'XX
                Wc(20) = CInt(Val(BothLast_PBA(4))) * 2 + 2
                Wc(21) = CInt(Val(BothLast_PBA(4))) * 2 + 3
                Wc(22) = CInt(Val(BothLast_PBA(4))) * 2 + 4

                Wc(23) = CInt(Val(BothLast_PBA(1))) * 2 - 1
                Wc(24) = CInt(Val(BothLast_PBA(2))) * 2 - 1
                Wc(25) = CInt(Val(BothLast_PBA(3))) * 2 - 1
                Wc(26) = CInt(Val(BothLast_PBA(4))) * 2 - 1
                Wc(27) = CInt(Val(BothLast_PBA(4))) * 2 - 2
                Wc(28) = CInt(Val(BothLast_PBA(4))) * 2 - 3
                Wc(29) = CInt(Val(BothLast_PBA(4))) * 2 - 4
                ' Wc(1) and Wc(2) are recomputed here: a value below 10 gets 10 added, so "7"
                ' gives 17, while 23 stays 23; Wc(1) is what Hit(2) compares against.
                For x = 1 To 2
                    If Val(BothLast_PBA(x)) < 10 Then
                        Wc(x) = CInt(Val(BothLast_PBA(x))) + 10
                    Else
                        Wc(x) = CInt(Val(BothLast_PBA(x)))
                    End If
                Next

                ' When BothLast_PBA(1) is below 8, Wc(3) to Wc(6) all become 1; otherwise 10 gives
                ' Wc(3) = 4, Wc(5) = 10, Wc(4) = 16 and Wc(6) = 17.
                If Val(BothLast_PBA(1)) < 8 Then
                    Wc(3) = 1
                    Wc(4) = 1
                    Wc(5) = 1
                    Wc(6) = 1

                Else
                    Wc(3) = CInt(Val(BothLast_PBA(1))) - 6
                    Wc(5) = CInt(Val(BothLast_PBA(1)))
                    Wc(4) = CInt(Val(BothLast_PBA(1))) + 6
                    Wc(6) = CInt(Val(BothLast_PBA(1))) + 7
                End If

                'complted self
                If (Val(ReadF(1)) <> 1) Then
                    For x = 1 To 25
                        For y = 1 To 5
                            If Val(ReadF(y)) = Val(BothLast_PBA(x)) Then
                                Hit(1) = 1
                            End If
                        Next
                    Next
                End If

                For x = 4 To 5
                    If Val(ReadF(x)) = Val(Wc(1)) Then
                        Hit(2) = 1
                    End If
                Next

                For x = 3 To 5
                    ' Val returns numbers, and & joins their text, so Val("3") & Val("7") gives
                    ' "37" and CInt makes 37; a two-digit first value such as 12 with 5 gives 125.
                    If Val(ReadF(x)) = CInt(Val(FirstLastA(1)) & Val(SecondLast_PBA(1))) Then
                        Hit(3) = 1
                    End If
                Next

                For x = 4 To 5
                    If Val(ReadF(x)) = CInt(Val(FirstLast_PBA(1)) & Val(SecondLastA(1))) Then
                        Hit(4) = 1
                    End If
                    If Val(ReadF(x)) = CInt(Val(FirstLastA(3)) & Val(FirstLast_PBA(1))) Then
                        Hit(5) = 1
                    End If
                Next

                ' Hit(5) is also set by the loop above, so any one of these matches raises it to
                ' 1.
                If Val(ReadF(2)) = CInt(Val(SecondLast_PBA(1)) & Val(FirstLastA(2))) Then
                    Hit(5) = 1
                End If

                If Val(ReadF(3)) = CInt(Val(SecondLast_PBA(1)) & Val(FirstLastA(2))) Then
                    Hit(5) = 1
                End If

                If Val(ReadF(5)) = CInt(Val(SecondLast_PBA(1)) & Val(FirstLastA(2))) Then
                    Hit(5) = 1
                End If

                ' Hit(6) looks for the joined FirstLast_PBA(1) and FirstLastA(3) value in
                ' positions 1, 3, 4 and 5, but not in position 2.
                If Val(ReadF(1)) = CInt(Val(FirstLast_PBA(1)) & Val(FirstLastA(3))) Then
                    Hit(6) = 1
                End If
                If CInt(Val(ReadF(3))) = CInt(Val(FirstLast_PBA(1)) & Val(FirstLastA(3))) Then
                    Hit(6) = 1
                End If
                If CInt(Val(ReadF(4))) = CInt(Val(FirstLast_PBA(1)) & Val(FirstLastA(3))) Then
                    Hit(6) = 1

                End If
                If CInt(Val(ReadF(5))) = CInt(Val(FirstLast_PBA(1)) & Val(FirstLastA(3))) Then
                    Hit(6) = 1
                End If


                For x = 1 To 5
                    If Val(ReadF(x)) = CInt(Val(FirstLastA(3)) & Val(FirstLast_PBA(1))) Then
                        Hit(7) = 1

                    End If
                    If Val(ReadF(x)) = CInt(Val(FirstLastA(4)) & Val(FirstLast_PBA(1))) Then
                        Hit(7) = 1
                    End If
                Next


                If Val(ReadF(2)) = Val(FirstLast_PBA(1)) Then
                    Hit(8) = 1
                End If

                For x = 3 To 5
                    If Val(ReadF(x)) = CInt(Val(SecondLast_PBA(1)) & Val(FirstLast_PBA(4))) Then
                        Hit(9) = 1
                    End If
                Next

                If Val(ReadF(1)) = CInt(Val(FirstLastA(5)) & Val(FirstLast_PBA(1))) Then
                    Hit(10) = 1
                End If

                If Val(ReadF(2)) = CInt(Val(FirstLastA(5)) & Val(FirstLast_PBA(1))) Then
                    Hit(10) = 1
                End If

                If Val(ReadF(3)) = CInt(Val(FirstLastA(5)) & Val(FirstLast_PBA(1))) Then
                    Hit(10) = 1
                End If

                ' Some of these pairs repeat the same test; the flag stays at 1 no matter how many
                ' of them match.
                For x = 1 To 2
                    If Val(ReadF(x)) = CInt(Val(SecondLastA(5)) & Val(SecondLast_PBA(1))) Then
                        Hit(11) = 1
                    End If
                    If Val(ReadF(x)) = CInt(Val(FirstLastA(5)) & Val(SecondLast_PBA(1))) Then
                        Hit(11) = 1
                    End If
                    If Val(ReadF(x)) = CInt(Val(SecondLast_PBA(1)) & Val(FirstLastA(5))) Then
                        Hit(11) = 1
                    End If
                    If Val(ReadF(x)) = CInt(Val(SecondLastA(5)) & Val(SecondLast_PBA(1))) Then
                        Hit(11) = 1
                    End If
                    If Val(ReadF(x)) = CInt(Val(SecondLast_PBA(1)) & Val(SecondLastA(5))) Then
                        Hit(11) = 1
                    End If
                Next

                If Val(ReadF(2)) = Val(BothLast_PBA(1)) Then
                    Hit(12) = 1
                End If

                If Val(ReadF(4)) = Val(BothLast_PBA(1)) Then
                    Hit(12) = 1
                End If

                If Val(ReadF(5)) = Val(BothLast_PBA(1)) Then
                    Hit(12) = 1
                End If
                ' This compares joined text, not numbers, so leading zeros drop out: BothLastA
                ' values 3 and 12 give "312", and a line starting "03 12" also gives "312".
                If (Val(BothLastA(1)) & Val(BothLastA(2))) = (Val(ReadF(1)) & Val(ReadF(2))) Then
                    Hit(13) = 1
                End If

                ' A Save1 entry is True when its test passes; Hit only holds 0 or 1, so the four
                ' tests written as <= 1 pass on every line, and each line adds between 4 and 13 to
                ' Skip_Total.
                Save1(1) = Hit(1) <= 1
                Save1(2) = Hit(2) = 0
                Save1(3) = Hit(3) = 0
                Save1(4) = Hit(4) = 0
                Save1(5) = Hit(5) <= 1
                Save1(6) = Hit(6) <= 1
                Save1(7) = Hit(7) <= 1
                Save1(8) = Hit(8) = 0
                Save1(9) = Hit(9) = 0
                Save1(10) = Hit(10) = 0
                Save1(11) = Hit(11) = 0
                Save1(12) = Hit(12) = 0
                Save1(13) = Hit(13) = 0
                For x = 1 To 13
                    If Save1(x) Then
                        Skip_Total = Skip_Total + 1
                    End If
                Next
                ' With the answers box checked, every line's total is appended to
                ' Answers/Filter8.txt, which was emptied when the stage began.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim pathA As String

                    pathA = My.Application.Info.DirectoryPath & "/Database/Answers/Filter8.txt"
                    'The True in StreamWriter tell it Not to overwrite file
                    Dim writer As StreamWriter = New StreamWriter(pathA, True)
                    writer.Write(Skip_Total & " " & vbCrLf)
                    writer.Close()
                End If


                'End Write
                FilterN(8) = x
                If Test_Mode Then
                    Dim pathT As String
                    Dim writerT As StreamWriter
                    For x = 1 To 13

                        ' Each failed test number is logged beside the line's total, so one line
                        ' can write up to nine rows to the Failed file.
                        If Save1(x) = False Then
                            Dim path As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter8.txt"
                            'The True in StreamWriter tell it Not to overwrite file
                            Dim writer As StreamWriter = New StreamWriter(path, True)

                            writer.Write(Skip_Total & " " & x & vbCrLf)

                            writer.Close()

                        End If
                    Next

                    pathT = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter8.txt"
                    'The True in StreamWriter tell it Not to overwrite file
                    writerT = New StreamWriter(pathT, True)

                    writerT.Write(Skip_Total & "   " & ReadF(1) & " " & ReadF(2) & " " & ReadF(3) & " " & ReadF(4) & " " & ReadF(5) & vbCrLf)

                    writerT.Close()
                    My.Application.DoEvents()
                End If


                ' A Smart List run without AutoSetA shows each total in a blocking message box;
                ' otherwise the total goes into SATM(8) and ASAF is raised.
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else


                    SATM(8) = Skip_Total
                    ASAF = True
                End If


                ' The range is inclusive at both ends, and non-numeric text in either box makes
                ' CInt throw.
                If (Skip_Total >= CInt(SetAnswers.sAF8.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF8b.Text)) Then


                    ' Set by any kept line. It is the only thing that advances FilterNumber at the
                    ' end, so a run that keeps nothing leaves the number unchanged.
                    Next_File = True
                    'This will only work with one filter loop 

                    frmSYDEDEX.lblMatch.Text = "Match"

                    ResultsSave = ResultsSave + 1
                    Results(ResultsSave) = ReadF(1) & " " & ReadF(2) & " " & ReadF(3) & " " & ReadF(4) & " " & ReadF(5) & " " & ReadF(6)

                    With frmSYDEDEX
                        .Ft += 1
                        .lblFT.Text = .Ft
                    End With
                Else
                    ' A rejected line lowers lblDT by one, which leaves lblDT holding the kept
                    ' count that the next stage uses to size its arrays.
                    Fnm = Fnm + 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        .lblDT.Text = Val(.lblDT.Text) - 1
                    End With
                End If
                ' Skip_Total, Save1 and Hit are cleared here so the next line is scored from zero.
                Skip_Total = 0
                For x = 1 To 13
                    Save1(x) = False
                    Hit(x) = 0
                Next

                ' The progress bar follows the line index; the number display and time estimate
                ' refresh only once every 60 lines.
                SavePlace = SavePlace + 1
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = i

                End With


                If SavePlace >= 60 Then

                    My.Application.DoEvents()
                    With frmSYDEDEX
                        .lblB1.Text = ReadF(1)
                        .lblB2.Text = ReadF(2)
                        .lblB3.Text = ReadF(3)
                        .lblB4.Text = ReadF(4)
                        .lblB5.Text = ReadF(5)
                        .lblB6.Text = ReadF(6)
                    End With

                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If
            End While
        End Using

        ' Kept lines are written only when neither the Smart List nor the test-mode box is
        ' checked; the writer appends to the file deleted at the start.
        If Not frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            If Not frmSYDEDEX.chkBoxTM.CheckState = CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
                frmSYDEDEX.Label5.Text = "Saving Results..."
                Dim Save As StreamWriter = New StreamWriter(mdlPublic.Path + FilterFileSave, True)

                'Clears results if any were saved twice 

                For x = 1 To ResultsSave
                    Save.WriteLine(Results(x))
                    With frmSYDEDEX.PBarMain
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = x

                    End With

                    ' Each result is cleared once written, and the progress bar is rescaled to the
                    ' number of kept lines.
                    Results(x) = Nothing
                    My.Application.DoEvents()
                Next
                Save.Close()
            End If
        End If

        ' With no line kept the next filter reads this filter's input, so lblDT is put back to
        ' its count.
        If Next_File Then
            FilterNumber = FilterNumber + 1
        Else
            frmSYDEDEX.lblDT.Text = FileLength
        End If


        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        ' The per-run arrays are erased before handing control back to the form.
        Erase Hit
        Erase Wc
        Erase Fout
        Erase Results

        My.Application.DoEvents()
        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Calling the start handler directly runs the next step with the FilterNumber set
            ' above.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With

    End Sub

End Class
End Namespace
