Imports System.IO

Namespace Filters
Public Class Filter26

    Public Sub New()

        FilterFile = GetFilterFile.GetFilterFileName(FilterFile)

        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If

        ' This check comes after the Smart List one, so this file wins when both boxes are
        ' checked.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If

        Dim iCount As Integer = 0
        Dim iCount_3 As Integer = 0
        Dim iCount_2 As Integer = 0
        Dim PreAv(5) As Integer
        Dim Temp1 As Integer = 0
        Dim Temp2 As Integer = 0
        Dim Temp3 As Integer = 0
        Dim Temp4 As Integer = 0
        Dim Temp5 As Integer = 0
        Dim CountBegin As Integer = 0
        Dim AddTog As Integer = 0

        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        SALoad = True

        My.Application.DoEvents()

        If FilterNumber <= 1 Then
            'call database count 
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength
        End If

        My.Application.DoEvents()
        frmSYDEDEX.Label5.Text = "Loading Previous values..."
        My.Application.DoEvents()
        DbCountPrevious(FilterFilePrevious)

        If FilterNumber > 1 Then
            ' This reads the previous filter's output. For example, FilterNumber 3 reads
            ' lotto_filter2.txt.
            FilterFile = String.Format("lotto_filter{0}.txt", FilterNumber - 1)
            ' The label was reduced by one for each rejected line in the previous run, so it
            ' carries that run's survivor count forward as this run's length (or its input's
            ' count, put back when it kept none and so is read here again).
            FileLength = frmSYDEDEX.lblDT.Text
        End If

        If FilterNumber < 1 Then FilterNumber = 1

        My.Application.DoEvents()
        Next_File = False
        'selects which file to save the results to
        FilterFileSave = String.Format("lotto_filter{0}.txt", FilterNumber)
        FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then GoTo DoneDelete1
        If Test_Mode = True Then GoTo DoneDelete1
        ' The results file is opened in append mode later, so a stale file must be removed first
        ' unless Smart List or test mode skips saving.
        If File.Exists(FileDel) = True Then File.Delete(FileDel)
DoneDelete1:
        If Test_Mode = True Then
            FileDel = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Filter26.txt"
            If File.Exists(FileDel) = True Then File.Delete(FileDel)
        End If
DoneDeleteX:
        If Test_Mode = True Then
            FileDel = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Failed/Filter26.txt"
            If File.Exists(FileDel) = True Then File.Delete(FileDel)
        End If
DoneDeleteXXX:
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FileDel = My.Application.Info.DirectoryPath + "/Database/Answers/Filter26.txt"
            If File.Exists(FileDel) = True Then File.Delete(FileDel)
        End If
DoneDeleteY:
        frmSYDEDEX.lblFilterName.Text = "(Set Numbers Filter)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        My.Application.DoEvents()

        ' Lines are stored from index 1, so the file must hold no more than FileLength lines.
        Dim sData(0 To FileLength) As String
        Dim sDataResults(0 To FileLength) As String

        My.Application.DoEvents()

        Dim Count As Integer = 0

        ' FileLength still comes from the file counted above, so the test file must not be longer
        ' than it.
        If Test_Mode = True Then FilterFile = "Smart_List" + "--(Test)" + ".txt"

        ' Create an instance of StreamReader to read from a file.
        Using sr As StreamReader = New StreamReader(My.Application.Info.DirectoryPath + "/Database/Filters/" + FilterFile)

            Do While sr.Peek >= 0
                If Test_Mode = True Then
                    TestModeiCount += 1
                    TestModeiCount_T += 1
                    Dim TestL15 As New Last15
                    TestL15.Last15WithSingles()
                    Dim TestL15Second As New Last15SecondPass
                    TestL15Second.Last15WithSingles_Second_Pass()
                End If
                Count += 1
                sData(Count) = sr.ReadLine()
                Dim iFilter(0 To 7) As String
                'Next set of lines split the numbers without a space into new variables
                iFilter(6) = Mid(sData(Count), 16, 2)
                iFilter(5) = Mid(sData(Count), 13, 2)
                iFilter(4) = Mid(sData(Count), 10, 2)
                iFilter(3) = Mid(sData(Count), 7, 2)
                iFilter(2) = Mid(sData(Count), 4, 2)
                iFilter(1) = Mid(sData(Count), 1, 2)
                Dim iFilter1_Array(0 To 7) As String
                Dim iFilter2_Array(0 To 7) As String

                iFilter1_Array(6) = Mid(iFilter(6), 1, 1)
                iFilter1_Array(5) = Mid(iFilter(5), 1, 1)
                iFilter1_Array(4) = Mid(iFilter(4), 1, 1)
                iFilter1_Array(3) = Mid(iFilter(3), 1, 1)
                iFilter1_Array(2) = Mid(iFilter(2), 1, 1)
                iFilter1_Array(1) = Mid(iFilter(1), 1, 1)

                iFilter2_Array(6) = Mid(iFilter(6), 2, 1)
                iFilter2_Array(5) = Mid(iFilter(5), 2, 1)
                iFilter2_Array(4) = Mid(iFilter(4), 2, 1)
                iFilter2_Array(3) = Mid(iFilter(3), 2, 1)
                iFilter2_Array(2) = Mid(iFilter(2), 2, 1)
                iFilter2_Array(1) = Mid(iFilter(1), 2, 1)
                ' The filter runs on the UI thread, and DoEvents keeps the form responsive.
                My.Application.DoEvents()
                x = 1
                Do While x <= 5
                    ' Only the first five numbers are scored, and the sixth is carried to the
                    ' output only. The four lists below share no value, so each number adds at
                    ' most one to iCount, which keeps it in 0..5.
                    Select Case Val(iFilter(x))
                        Case 64, 16, 23, 32, 52, 28, 69, 40, 61, 62
                            iCount += 1
                    End Select
                    Select Case Val(iFilter(x))
                        Case 33, 3, 25, 12, 31, 67, 41, 27, 30, 63
                            iCount += 1
                    End Select
                    Select Case Val(iFilter(x))
                        Case 20, 9, 10, 44, 47, 2, 50, 66, 68, 42
                            iCount += 1
                    End Select
                    Select Case Val(iFilter(x))
                        Case 11, 54, 59, 29, 21
                            iCount += 1
                    End Select
                    Select Case Val(iFilter(x))
                        Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 11, 14, 15, 16, 17, 18, 20, 21, 23, 24, 25, 26, 28, 29, 30, 32, 34, 37, 38, 40, 42, 43, 44, 49, 50, 52, 54, 57, 60, 61, 62, 65, 66, 67, 68, 69
                            iCount_3 += 1
                    End Select
                    Select Case Val(iFilter(x))
                        Case 4, 5, 6, 7, 8, 9, 14, 15, 16, 21, 22, 23, 24, 28, 29, 30, 35, 36, 37, 38, 39, 40, 41, 42, 44, 45, 46, 50, 51, 52, 60, 64, 65, 66
                            iCount_2 += 1
                    End Select
                    x += 1
                Loop
                Select Case Val(iFilter(1))
                    Case 1, 2, 3, 4, 5, 6, 7, 9
                        Temp1 = 1
                End Select
                Select Case Val(iFilter(2))
                    Case 12, 17, 18, 20, 21, 23, 28
                        Temp2 = 1
                End Select
                Select Case Val(iFilter(3))
                    Case 16, 26, 32, 37, 39, 41, 42
                        Temp3 = 1
                End Select
                Select Case Val(iFilter(4))
                    Case 43, 45, 46, 52, 53, 55, 56, 59
                        Temp4 = 1
                End Select
                Select Case Val(iFilter(5))
                    Case 60, 62, 63, 64, 66, 67, 68, 69
                        Temp5 = 1
                End Select

                ' Each Temp flag is 0 or 1, so CountBegin ranges from 0 to 5.
                CountBegin = Temp1 + Temp2 + Temp3 + Temp4 + Temp5

                ''Next code finds the top winning numbers with previous values[of the last draw and looks for a highest ending (/10=# of times hit) 
                x = 1
                ' Each number is used as an index into the 1..70 tables. A value outside that
                ' range, such as Val("") = 0 from a short line, adds nothing to PreAv.
                Do While x <= 70
                    'check that current interation is in this loop.
                    If Val(iFilter(1)) = x Then
                        'for the given number it is converted from text to value and compared to post one.   The five post one verstions determine if the given number is above a threshold.
                        If RoundUp(Val(ProbAverage1X(x)), 0) >= 2 AndAlso RoundUp(Val(ProbAverage1X(x)), 0) <= 5 Then PreAv(1) += 1
                        ' Position 1 uses a lower bound of 12, while positions 2 to 5 use 19.
                        If Val(NumberPrec1(x)) >= 12 AndAlso Val(NumberPrec1(x)) <= 52 Then PreAv(2) += 1
                    End If
                    If Val(iFilter(2)) = x Then
                        'for the given number it is converted from text to value and compared to post one.   The five post one verstions determine if the given number is above a threshold.
                        If RoundUp(Val(ProbAverage2X(x)), 0) >= 2 AndAlso RoundUp(Val(ProbAverage2X(x)), 0) <= 5 Then PreAv(1) += 1
                        If Val(NumberPrec2(x)) >= 19 AndAlso Val(NumberPrec2(x)) <= 52 Then PreAv(2) += 1
                    End If
                    If Val(iFilter(3)) = x Then
                        'for the given number it is converted from text to value and compared to post one.   The five post one verstions determine if the given number is above a threshold.
                        If RoundUp(Val(ProbAverage3X(x)), 0) >= 2 AndAlso RoundUp(Val(ProbAverage3X(x)), 0) <= 5 Then PreAv(1) += 1
                        If Val(NumberPrec3(x)) >= 19 AndAlso Val(NumberPrec3(x)) <= 52 Then PreAv(2) += 1
                    End If
                    If Val(iFilter(4)) = x Then
                        'for the given number it is converted from text to value and compared to post one.   The five post one verstions determine if the given number is above a threshold.
                        If RoundUp(Val(ProbAverage4X(x)), 0) >= 2 AndAlso RoundUp(Val(ProbAverage4X(x)), 0) <= 5 Then PreAv(1) += 1
                        If Val(NumberPrec4(x)) >= 19 AndAlso Val(NumberPrec4(x)) <= 52 Then PreAv(2) += 1
                    End If
                    If Val(iFilter(5)) = x Then
                        'for the given number it is converted from text to value and compared to post one.   The five post one verstions determine if the given number is above a threshold.
                        If RoundUp(Val(ProbAverage5X(x)), 0) >= 2 AndAlso RoundUp(Val(ProbAverage5X(x)), 0) <= 5 Then PreAv(1) += 1
                        If Val(NumberPrec5(x)) >= 19 AndAlso Val(NumberPrec5(x)) <= 52 Then PreAv(2) += 1
                    End If
                    x += 1
                Loop

                ''Checks for sets in post one
                If Temp1 = 1 AndAlso Temp2 = 1 AndAlso Temp3 = 1 AndAlso Temp4 = 1 Then AddTog = 1
                If Temp1 = 1 AndAlso Temp2 = 1 AndAlso Temp3 = 1 AndAlso Temp5 = 1 Then AddTog = 1
                If iCount <= 5 Then Save1(1) = True Else Save1(1) = False
                If iCount_2 <= 5 Then Save1(2) = True Else Save1(2) = False
                If PreAv(1) <= 5 Then Save1(3) = True Else Save1(3) = False
                If PreAv(2) <= 5 Then Save1(4) = True Else Save1(4) = False
                If iCount_3 <= 5 Then Save1(5) = True Else Save1(5) = False
                If CountBegin <= 5 Then Save1(6) = True Else Save1(6) = False
                If AddTog = 0 Then Save1(7) = True Else Save1(7) = False

                ' Skip_Total counts the passed tests, 0..7. It is cleared only at the end of each
                ' line, so it must be zero on entry.
                x = 1
                Do While x <= 7
                    If Save1(x) = True Then Skip_Total += 1
                    x += 1
                Loop
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim FileSavePathA As String = My.Application.Info.DirectoryPath + "/Database/Answers/Filter26.txt"
                    Dim FileWriterFA As New StreamWriter(FileSavePathA, True)
                    FileWriterFA.Write(Skip_Total & " " + vbNewLine)
                    FileWriterFA.Close()
                End If

                ' The loop above leaves x at 8.
                FilterN(26) = x
                'Will save the data if all tests are passed in a new file in test mode.
                If Test_Mode = True Then

                    x = 1
                    Do While x <= 7
                        ' One line is written per failed test, holding the total and the test
                        ' index.
                        If Save1(x) = False Then
                            Dim FileSavePathF As String = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Failed/Filter26.txt"
                            Dim FileWriterFA As New StreamWriter(FileSavePathF, True)
                            FileWriterFA.Write(Skip_Total & " " & x & vbNewLine)
                            FileWriterFA.Close()
                        End If
                        x += 1
                    Loop

                    Dim FileSavePath As String = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Filter26.txt"
                    ' Create an instance of StreamWriter to write text to a file.
                    Dim swX As StreamWriter = New StreamWriter(FileSavePath, True)

                    swX.Write(Skip_Total & "   " & iFilter(1) & " " & iFilter(2) & " " & iFilter(3) & " " & iFilter(4) & " " & iFilter(5) + vbNewLine)

                    swX.Close()
                    My.Application.DoEvents()
                End If
                'Adds to the conter to auto min and max the answer file.
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else
                    SATM(26) = Skip_Total
                    ASAF = True
                End If

                ' The range is inclusive. CInt throws if either text box does not hold an integer.
                If Skip_Total >= CInt(SetAnswers.sAF26.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF26b.Text) Then
                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match"
                    ResultsSave += 1
                    ' Results are stored from index 1, so ResultsSave must be zero when the run
                    ' starts.
                    sDataResults(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", iFilter(1), iFilter(2), iFilter(3), iFilter(4), iFilter(5), iFilter(6))
                    frmSYDEDEX.Ft += 1
                    frmSYDEDEX.lblFT.Text = frmSYDEDEX.Ft
                Else
                    Fnm += 1
                    frmSYDEDEX.lblMatch.Text = "No Match"
                    frmSYDEDEX.lblFNM.Text = Fnm
                    ' Each rejected line lowers the remaining count, which the next filter reads
                    ' as its length.
                    frmSYDEDEX.lblDT.Text = Val(frmSYDEDEX.lblDT.Text) - 1
                End If
                ' The Temp flags and counters are only ever raised within a line, so they must all
                ' be cleared before the next line is scored.
                Save1(1) = False
                Save1(2) = False
                Save1(3) = False
                Save1(4) = False
                Save1(5) = False
                Save1(6) = False
                Save1(7) = False
                PreAv(1) = 0
                PreAv(2) = 0
                iCount = 0
                iCount_3 = 0
                iCount_2 = 0
                CountBegin = 0
                Temp1 = 0
                Temp2 = 0
                Temp2 = 0
                Temp3 = 0
                Temp4 = 0
                Temp5 = 0
                AddTog = 0
                Skip_Total = 0
                Skip_Total_TM = 0

                ' Maximum is set before Value, because ProgressBar throws when Value is outside
                ' Minimum..Maximum.
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = Count
                End With

                My.Application.DoEvents()
                SavePlace += 1
                ' The number labels and time are refreshed only every 60 lines, to limit UI work.
                If SavePlace >= 60 Then

                    My.Application.DoEvents()

                    With frmSYDEDEX
                        .lblB1.Text = iFilter(1)
                        .lblB2.Text = iFilter(2)
                        .lblB3.Text = iFilter(3)
                        .lblB4.Text = iFilter(4)
                        .lblB5.Text = iFilter(5)
                        .lblB6.Text = iFilter(6)
                    End With
                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " + SecsHhmmss(Remain_Time)
                End If
            Loop
        End Using

        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then GoTo DoneSaving
        If frmSYDEDEX.chkBoxTM.CheckState = CheckState.Checked Then GoTo DoneSaving

        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Saving Results..."
        'saves the answers to
        Dim sw As StreamWriter = New StreamWriter(String.Format("{0}{1}", mdlPublic.Path, FilterFileSave), True)

        Dim m_intRows As Integer = ResultsSave

        x = 1
        Do While x <= m_intRows
            sw.WriteLine(sDataResults(x))
            With frmSYDEDEX.PBarMain
                .Maximum = ResultsSave
                .Minimum = 0
                .Value = x
            End With
            ' Each entry is released once it has been written.
            sDataResults(x) = Nothing
            My.Application.DoEvents()
            x += 1
        Loop
        ' Cleanup

        sw.Close()
DoneSaving:
        'gets the next file number Next_File = True is when a match is found
        ' With no match the next filter reads this input again, so lblDT, lowered for each
        ' rejected line, is put back to the input's line count.
        If Next_File = True Then
            FilterNumber += 1
        Else
            frmSYDEDEX.lblDT.Text = FileLength
        End If
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        sData = Nothing
        sDataResults = Nothing
        PreAv = Nothing
        My.Application.DoEvents()
        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Calling the start handler chains on to the next filter run.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With
    End Sub
End Class
End Namespace
