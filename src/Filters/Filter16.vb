' Runs one stage of a chained line filter over a text file holding six two-digit numbers per line.
' Each line gets a score, and the line is kept when that score falls within a range set on the
' SetAnswers form. In a normal run, kept lines are appended to the file that the next stage reads.
' The constructor does all the work: it picks the input from FilterNumber and the form's check
' boxes, clears old output, then reads, scores and sorts each line while updating frmSYDEDEX. The
' line count passes between stages through lblDT, and FilterNumber advances only when at least one
' line matched.
Imports System.IO : Imports Microsoft.VisualBasic.FileIO.FileSystem : Imports System.Collections.ObjectModel : Imports System.IO.File : Imports Microsoft.VisualBasic

Namespace Filters
Public Class Filter16
    ''' <summary>
    ''' Creating a Filter16 is the run itself: it reads the whole input file, writes the results and
    ''' calls the start button handler, holding the UI thread except at the DoEvents calls.
    ''' </summary>
    Sub New()
        '=============================
        'New Get Filter File Code
        '=============================
        FilterFile = GetFilterFile.GetFilterFileName(FilterFile)

        '*************************************************************************************************************
        'New Get Filter File Code for Smart List
        '*************************************************************************************************************
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            ' Smart list mode reads its own file as stage 1, so the line count is taken from that
            ' file below, and no output file is deleted or written.
            FilterFile = "Smart_List_Test.txt" : FilterNumber = 1
        End If
        '*************************************************************************************************************

        '*************************************************************************************************************
        'New Get Filter File Code for Check Answers
        'This code a little slower but this way I can run a partial database of answers.
        '*************************************************************************************************************
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            ' Check answers mode also starts at stage 1 on its own file; each line's score is then
            ' appended to Answers/Filter16.txt, which is deleted first further down.
            FilterFile = "lotto_filter30.txt" : FilterNumber = 1
        End If
        '*************************************************************************************************************

        '*************************************************************************************************************
        'Init Vars
        '*************************************************************************************************************
        Dim Singles As Integer = 0
        ' Skips counts how many of the five filter numbers appear in a line's first five fields;
        ' Singles flags a banned pair. Both are cleared at the end of each line.
        Dim Skips As Integer = 0
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0 'Don't Erase
        SALoad = True

        ' Only stage 1 counts the input lines; FileLength sizes the F1 and SL16 arrays and the
        ' progress bar, so it must be at least the number of lines read.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength
        End If

        If FilterNumber > 1 Then
            ' A later stage reads the previous stage's output and takes its size from lblDT, which
            ' that stage lowered once for each line it rejected.
            FilterFile = $"lotto_filter{FilterNumber - 1}.txt"
            FileLength = frmSYDEDEX.lblDT.Text
        End If

        ' A value below 1 was counted as stage 1 above; from here on it is stage 1.
        If FilterNumber < 1 Then FilterNumber = 1

        My.Application.DoEvents()
        ' The output name follows the stage number, so stage n writes lotto_filter{n}.txt and the
        ' next stage reads it back as its input.
        Next_File = False : FilterFileSave = $"lotto_filter{FilterNumber}.txt"

        FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            ' Old output for this stage is removed only outside smart list and test mode, because
            ' results are appended to the file rather than overwriting it.
            If Test_Mode = False Then If Exists(FileDel) Then Delete(FileDel)
        End If

        'The deleting section below could not be in the "else if" above because you could never delete the "Filter files" if you wanted to start over.
        If Test_Mode = True Then FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter16.txt" Else GoTo SkipTestModeDelete
        If Exists(FileDel) Then Delete(FileDel)

SkipTestModeDelete:

        If Test_Mode = True Then FileDel = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter16.txt" Else GoTo SkipTMD2
        If Exists(FileDel) Then Delete(FileDel)

SkipTMD2:

        ' Same pattern as above: the answers file is cleared only when check answers is on.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then FileDel = $"{My.Application.Info.DirectoryPath}/Database/Answers/Filter16.txt" Else GoTo SkipCD
        If Exists(FileDel) Then Delete(FileDel)

SkipCD:
        '*************************************************************************************************************

        'Setup Forms Labels
        frmSYDEDEX.lblFilterName.Text = "(Double Digits)"
        frmSYDEDEX.Label5.Text = "Running Filter..." : frmSYDEDEX.Label7.Text = "Calculating Combinations:"

        'Init Vars
        Dim F1(FileLength) As String : Dim SL16(FileLength) As String : Dim CountSave16 As Integer = 0

        'The Filter.
        Dim F16A As Integer = 11 : Dim F16B As Integer = 22 : Dim F16C As Integer = 44 : Dim F16D As Integer = 55 : Dim F16E As Integer = 66
        If Test_Mode = True Then
            ' Test mode switches the input after the count was taken, so FileLength still comes
            ' from the file chosen above.
            FilterFile = "Smart_List--(Test).txt"
        End If

        '=============================
        'Main Code (Start Filter Sequence)
        '=============================
        Using MainStream As New StreamReader($"{My.Application.Info.DirectoryPath}/Database/Filters/" & FilterFile)
            ' Peek returns -1 only at end of file, so a last line without a newline is still read.
            While MainStream.Peek >= 0
                If Test_Mode = True Then
                    TestModeiCount += 1
                    TestModeiCount_T += 1
                    ' In test mode both passes run once per line, before the line itself is read.
                    Dim FirstPass = New Last15
                    FirstPass.Last15WithSingles()
                    Dim SecondPass = New Last15SecondPass
                    SecondPass.Last15WithSingles_Second_Pass()
                End If

                'Load line in memory
                CountSave16 += 1
                ' Every line stays in F1, so the whole input is held in memory, though only the
                ' current line is used below.
                F1(CountSave16) = MainStream.ReadLine()

                Dim Filter(7) As String 'NOTE: Filter(0) does not get used.
                ' Fields are fixed width: two characters starting at 1, 4, 7, 10, 13 and 16, so
                ' "01 05 11 30 40 66" gives Filter(1) = "01" through Filter(6) = "66". A short
                ' line leaves later fields empty, and Val turns those into 0.
                Filter(6) = Mid$(F1(CountSave16), 16, 2) : Filter(5) = Mid$(F1(CountSave16), 13, 2) : Filter(4) = Mid$(F1(CountSave16), 10, 2)
                Filter(3) = Mid$(F1(CountSave16), 7, 2) : Filter(2) = Mid$(F1(CountSave16), 4, 2) : Filter(1) = Mid$(F1(CountSave16), 1, 2)

                Dim FilterSL(7) As String 'Filter 0 here also doesn't get used.
                ' FilterSL and FilterSR split each field into its first and second digit; the
                ' rules below read only Filter.
                FilterSL(6) = Mid$(Filter(6), 1, 1) : FilterSL(5) = Mid$(Filter(5), 1, 1) : FilterSL(4) = Mid$(Filter(4), 1, 1)
                FilterSL(3) = Mid$(Filter(3), 1, 1) : FilterSL(2) = Mid$(Filter(2), 1, 1) : FilterSL(1) = Mid$(Filter(1), 1, 1)

                'Second part of the filter.
                Dim FilterSR(7) As String 'Filter 0 here also doesn't get used.
                FilterSR(6) = Mid$(Filter(6), 2, 1) : FilterSR(5) = Mid$(Filter(5), 2, 1) : FilterSR(4) = Mid$(Filter(4), 2, 1)
                FilterSR(3) = Mid$(Filter(3), 2, 1) : FilterSR(2) = Mid$(Filter(2), 2, 1) : FilterSR(1) = Mid$(Filter(1), 2, 1)

                '*************************************************************************************************************
                'Filters Start Here.
                'NOTE:  Use F1B, F1S, F1D, F1C, F1P, Formet For Filtering Instead Of Just F1.
                '*************************************************************************************************************

                '*************************************************************************************************************
                'Begin Filter.
                '*************************************************************************************************************
                Select Case F16A
                    ' A Case list matches when F16A equals any of its values, so each filter
                    ' number adds at most one skip per line even if it appears twice. For "01 05
                    ' 11 30 40 66" only 11 matches, giving Skips = 1.
                    Case Val(Filter(1)), Val(Filter(2)), Val(Filter(3)), Val(Filter(4)), Val(Filter(5))
                        Skips += 1
                    Case Else
                End Select

                Select Case F16B
                    Case Val(Filter(1)), Val(Filter(2)), Val(Filter(3)), Val(Filter(4)), Val(Filter(5))
                        Skips += 1
                    Case Else
                End Select

                Select Case F16C
                    Case Val(Filter(1)), Val(Filter(2)), Val(Filter(3)), Val(Filter(4)), Val(Filter(5))
                        Skips += 1
                    Case Else
                End Select

                Select Case F16D
                    Case Val(Filter(1)), Val(Filter(2)), Val(Filter(3)), Val(Filter(4)), Val(Filter(5))
                        Skips += 1
                    Case Else
                End Select

                Select Case F16E
                    Case Val(Filter(1)), Val(Filter(2)), Val(Filter(3)), Val(Filter(4)), Val(Filter(5))
                        Skips += 1
                    Case Else
                End Select
                '*************************************************************************************************************
                'This section of code is for failed filter info.
                '*************************************************************************************************************
                If Val(Filter(1)) = 11 Then
                    If Val(Filter(2)) = 22 Then
                        Singles = 1
                    End If
                End If

                If Val(Filter(1)) = 11 Then
                    If Val(Filter(3)) = 22 Then
                        Singles = 1
                    End If
                End If

                If Val(Filter(1)) = 22 Then
                    If Val(Filter(3)) = 44 Then
                        Singles = 1
                    End If
                End If

                If Val(Filter(1)) = 22 Then
                    If Val(Filter(4)) = 44 Then
                        Singles = 1
                    End If
                End If

                If Val(Filter(1)) = 22 Then
                    If Val(Filter(5)) = 44 Then
                        Singles = 1
                    End If
                End If
                '*************************************************************************************************************

                '*************************************************************************************************************
                '*************************************************************************************************************
                'End Filter.
                '*************************************************************************************************************

                '*************************************************************************************************************
                'Save Combinations.
                '*************************************************************************************************************
                Save1(1) = Skips <= 3 'Filter skip count.
                Save1(2) = Singles = 0 'Maximum single count in a row.

                '*************************************************************************************************************
                'Save count For number of skips.
                '*************************************************************************************************************
                For x = 1 To 2
                    If Save1(x) = True Then Skip_Total += 1
                Next
                '*************************************************************************************************************

                '=================================================
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim strpath = $"{My.Application.Info.DirectoryPath}/Database/Answers/Filter16.txt"
                    ' The writer is opened in append mode and closed on each line, so the answers
                    ' file gets one score per input line, in read order.
                    Dim objwriter = New StreamWriter(strpath, True)
                    objwriter.Write($"{Skip_Total} {vbCrLf}")
                    objwriter.Close()
                End If
                '=================================================

                FilterN(16) = x '*************************************************************************************************************
                'Save Combinations based on failed filter info from above.
                '*************************************************************************************************************
                If Test_Mode = True Then
                    ' Each failed check is logged with its number, so a line that fails both
                    ' checks gets two entries.
                    For x = 1 To 2
                        If Save1(x) = False Then
                            Dim strpath = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Failed/Filter16.txt"
                            Dim objwriter = New StreamWriter(strpath, True)
                            objwriter.Write($"{Skip_Total} {x}{vbCrLf}")
                            objwriter.Close()
                        End If
                    Next

                    ' Every line, passed or not, is also logged with its score and first five
                    ' fields.
                    Dim strpath_good = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter16.txt"
                    Dim objwriter_good = New StreamWriter(strpath_good, True)
                    objwriter_good.Write($"{Skip_Total}   {Filter(1)} {Filter(2)} {Filter(3)} {Filter(4)} {Filter(5)}{vbCrLf}")
                    objwriter_good.Close() : My.Application.DoEvents()
                End If

                '*************************************************************************************************************
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else
                    SATM(16) = CStr(Skip_Total) : ASAF = True
                End If

                'The total number of skips is computed here and then sent to the right filter file.
                If Skip_Total >= CInt(SetAnswers.sAF16.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF16b.Text) Then
                    Next_File = True : frmSYDEDEX.lblMatch.Text = "Match"
                    ' ResultsSave is not reset in this constructor, so SL16 fills on from its
                    ' current value, and the write loop below uses the same count.
                    ResultsSave += 1 : SL16(ResultsSave) = $"{Filter(1)} {Filter(2)} {Filter(3)} {Filter(4)} {Filter(5)} {Filter(6)}"
                    With frmSYDEDEX
                        .Ft += 1 : .lblFT.Text = .Ft
                    End With
                Else
                    Fnm += 1
                    With frmSYDEDEX
                        ' Each rejected line lowers lblDT, so at the end it holds this stage's
                        ' input count less its rejects, which is the size the next stage reads.
                        .lblMatch.Text = "No Match" : .lblFNM.Text = Fnm : .lblDT.Text = CInt(.lblDT.Text) - 1
                    End With
                End If

                'Reset before next filter.
                Skips = 0 : Singles = 0
                Skip_Total = 0 : Skip_Total_TM = 0

                For x = 1 To 2
                    Save1(x) = False
                Next

                SavePlace += 1
                With frmSYDEDEX.PBarMain
                    ' Maximum is set before Value on each line, and Value stays in range as long
                    ' as CountSave16 does not exceed FileLength.
                    .Maximum = FileLength : .Minimum = 0 : .Value = CountSave16
                End With

                ' The number labels and remaining time are refreshed only once every 60 lines, to
                ' limit UI work.
                If SavePlace >= 60 Then
                    My.Application.DoEvents() : With frmSYDEDEX
                        .lblB1.Text = Filter(1) : .lblB2.Text = Filter(2) : .lblB3.Text = Filter(3) : .lblB4.Text = Filter(4) : .lblB5.Text = Filter(5) : .lblB6.Text = Filter(6)
                    End With
                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If
            End While
        End Using

        '=============================
        'Print Results File
        '=============================
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
                frmSYDEDEX.Label5.Text = "Saving Results..."
                'Append the results from the filters to the next filter file.
                Dim ResultsWriter As New StreamWriter(Path & FilterFileSave, True)
                For x = 1 To ResultsSave
                    ResultsWriter.WriteLine(SL16(x))
                    With frmSYDEDEX.PBarMain
                        .Maximum = ResultsSave : .Minimum = 0 : .Value = x
                    End With
                    ' Each entry is cleared as soon as it is written.
                    SL16(x) = Nothing
                    My.Application.DoEvents()
                Next
                ResultsWriter.Close()
            End If
        End If

NextFilter_File:
        'Tell program to load next filter file.
        If Next_File = True Then
            ' Because FilterNumber advances only on a match, a stage that keeps nothing leaves the
            ' next call reading the same input again.
            FilterNumber = FilterNumber + 1
        Else
            ' With no match, FilterNumber stays the same, so the next stage reads this stage's
            ' input again: lblDT goes back to that input's line count.
            frmSYDEDEX.lblDT.Text = FileLength
        End If
DontSaveOrLoad:
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)" : frmSYDEDEX.Label5.Text = "Cleaning..."   'Screen Update
        Erase F1 : Erase SL16 : My.Application.DoEvents()

        'reset forms labels
        With frmSYDEDEX
            .lblFilterName.Text = "Finished..." : .Label5.Text = "Finished..." : .lblMatch.Text = "..." : .picWait.Visible = False
            ' The start button handler is called as the very last step, after FilterNumber, lblDT
            ' and the output file have been settled.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With
    End Sub
End Class
End Namespace
