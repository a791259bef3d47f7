' Runs one filter stage over a file of six-number lines, keeping the lines that pass a set of
' digit-product checks and appending them to this stage's output file. The constructor does all
' the work. It picks the input file and its line count from the form and the shared stage number,
' then clears old output. It then reads the input line by line, splits each line into six
' two-digit fields, and sets flags numbered 1 to 29 when a product of units digits, or twice or
' three times a BothLastA entry, equals a field. A line is kept when the count of clear flags,
' Skip_Total, falls in the range set in SetAnswers and four named flags are clear. Shared state
' such as FilterNumber, lblDT, ResultsSave, Save1 and Skip_Total carries results onward, and
' control ends in the form's CmdStartm_Click_1 handler.
#Region "Imports"

Imports System.IO

#End Region
Namespace Filters
''' <summary>
''' One filter stage. All its work runs in the constructor, using state shared through frmSYDEDEX and
''' module-level variables.
''' </summary>
Public Class Filter19

#Region "Run Filter"

    Public Sub New()
        ' GetFilterFileName supplies the default input. The checks below can replace it, and each
        ' later one wins, so CmbResume overrides both check boxes and chkBoxCA overrides chkBoxSL.
        ' Both check boxes also force stage 1.
        FilterFile = GetFilterFile.GetFilterFileName(FilterFile)

        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then FilterFile = "Smart_List_Test.txt" : FilterNumber = 1
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then FilterFile = "lotto_filter30.txt" : FilterNumber = 1
        If frmSYDEDEX.CmbResume.Text <> "" Then FilterFile = frmSYDEDEX.CmbResume.Text & ".txt"

        Dim FltrAr(40) As Integer
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        SALoad = True
        My.Application.DoEvents()

        'Select a filter
        If FilterNumber <= 1 Then frmSYDEDEX.Label5.Text = "Loading Database..." : My.Application.DoEvents() : DbCount(FilterFile) : FileLength = CInt(CountTotal) : frmSYDEDEX.lblDT.Text = FileLength
        ' A later stage reads the previous stage's output and takes its size from lblDT. The match
        ' step lowers lblDT once per rejected line, so after a stage lblDT holds the number of
        ' lines kept. Any file chosen above is replaced here.
        If FilterNumber > 1 Then FilterFile = "lotto_filter" & FilterNumber - 1 & ".txt" : FileLength = frmSYDEDEX.lblDT.Text
        ' A value below 1 was counted as stage 1 above; from here on it is stage 1.
        If FilterNumber < 1 Then FilterNumber = 1
        My.Application.DoEvents()

        Next_File = False
        ' This stage writes lotto_filterN.txt, which the next stage, with FilterNumber one higher,
        ' opens as its input.
        FilterFileSave = "lotto_filter" & FilterNumber & ".txt"
        FileDel = My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFileSave
        ' The results file is opened for append later, so old output for this stage is removed
        ' first, except in smart-list or test mode.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then If Test_Mode = False Then If File.Exists(FileDel) Then File.Delete(FileDel)
        ' Test-mode and answer logs get one append per line, so they are cleared first to hold
        ' only this run.
        If Test_Mode = True Then FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/" & "Filter19" & ".txt" : If File.Exists(FileDel) Then File.Delete(FileDel)
        If Test_Mode = True Then FileDel = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Failed/" & "Filter19" & ".txt" : If File.Exists(FileDel) Then File.Delete(FileDel)
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then FileDel = My.Application.Info.DirectoryPath + "/Database/" + "Answers" + "/" & "Filter19" & ".txt" : If File.Exists(FileDel) Then File.Delete(FileDel)

        frmSYDEDEX.lblFilterName.Text = "(Multiple)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        ' Both arrays have FileLength + 1 slots and are indexed from 1, so the input must not have
        ' more lines than FileLength. ResultsArray is filled from ResultsSave + 1 onward.
        Dim FileArray(FileLength) As String
        Dim ResultsArray(FileLength) As String

        Dim LineNum As Integer = 0

        ' In test mode the fixed test list is always read, whatever file was picked above.
        If Test_Mode = True Then FilterFile = "Smart_List--(Test).txt"
        Using sr As StreamReader = New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)

            While sr.Peek() >= 0

                ' In test mode each line is preceded by the Last15 and Last15SecondPass passes,
                ' and the two test counters step up.
                If Test_Mode = True Then TestModeiCount = TestModeiCount + 1 : TestModeiCount_T = TestModeiCount_T + 1 : Dim Last15 As New Last15 : Last15.Last15WithSingles() : Dim Last15_Second_Pass As New Last15SecondPass : Last15_Second_Pass.Last15WithSingles_Second_Pass()        'Test Mode Only
                LineNum = LineNum + 1
                FileArray(LineNum) = sr.ReadLine

                Dim ZeroA(7) As String
                Dim ZeroB(7), SplitB(7) As String


                ' Fields sit at columns 1, 4, 7, 10, 13 and 16, so a line such as "03 12 14 06 40
                ' 08" gives ZeroA(1) = "03" through ZeroA(6) = "08". Short lines give empty
                ' fields, which Val reads as 0.
                ZeroA(6) = Mid(FileArray(LineNum), 16, 2) : ZeroA(5) = Mid(FileArray(LineNum), 13, 2) : ZeroA(4) = Mid(FileArray(LineNum), 10, 2)
                ZeroA(3) = Mid(FileArray(LineNum), 7, 2) : ZeroA(2) = Mid(FileArray(LineNum), 4, 2) : ZeroA(1) = Mid(FileArray(LineNum), 1, 2)

                ' ZeroB takes each field's tens digit and SplitB its units digit. For the example,
                ' SplitB(1) to SplitB(6) are 3, 2, 4, 6, 0, 8.
                ZeroB(1) = Mid(ZeroA(1), 1, 1) : ZeroB(2) = Mid(ZeroA(2), 1, 1) : ZeroB(3) = Mid(ZeroA(3), 1, 1)
                ZeroB(4) = Mid(ZeroA(4), 1, 1) : ZeroB(5) = Mid(ZeroA(5), 1, 1) : ZeroB(6) = Mid(ZeroA(6), 1, 1)

                SplitB(1) = Mid(ZeroA(1), 2, 1) : SplitB(2) = Mid(ZeroA(2), 2, 1) : SplitB(3) = Mid(ZeroA(3), 2, 1)
                SplitB(4) = Mid(ZeroA(4), 2, 1) : SplitB(5) = Mid(ZeroA(5), 2, 1) : SplitB(6) = Mid(ZeroA(6), 2, 1)

                'a. Odd Multiples
                If Val(SplitB(3)) > 1 Then If Math.Abs(Val(SplitB(1)) * Val(SplitB(3))) = Val(ZeroA(1)) Then FltrAr(1) = 1                  'Multiply Again
                ' Each check sets a flag when a product of two units digits equals a field value.
                ' For the example, SplitB(1) * SplitB(3) = 3 * 4 = 12, which equals Val(ZeroA(2)),
                ' so flag 1 is set. Field 3 is not compared in this group.
                If Val(SplitB(3)) > 1 Then If Math.Abs(Val(SplitB(1)) * Val(SplitB(3))) = Val(ZeroA(2)) Then FltrAr(1) = 1                  'Multiply Again
                If Val(SplitB(3)) > 1 Then If Math.Abs(Val(SplitB(1)) * Val(SplitB(3))) = Val(ZeroA(4)) Then FltrAr(1) = 1                  'Multiply Again
                If Val(SplitB(3)) > 1 Then If Math.Abs(Val(SplitB(1)) * Val(SplitB(3))) = Val(ZeroA(5)) Then FltrAr(1) = 1                  'Multiply Again


                ' Only the checks that read ZeroA(x) change between the five passes, which cover
                ' fields 1 to 5. Flag 6 skips field 2, and flag 14 starts at field 3.
                x = 1
                Do
                    'b. Odd Multiples
                    If Val(SplitB(4)) > 1 Then If Math.Abs(Val(SplitB(1)) * Val(SplitB(4))) = Val(ZeroA(2)) Then FltrAr(2) = 1                  'Multiply Again
                    If Math.Abs(Val(SplitB(1)) * Val(SplitB(4))) = Val(ZeroA(4)) Then FltrAr(4) = 1                                            'Multiply Again
                    If Math.Abs(Val(SplitB(1)) * Val(SplitB(4))) = Val(ZeroA(5)) Then FltrAr(5) = 1                                            'Multiply Again
                    If Val(SplitB(5)) > 1 Then If x <> 2 Then If Val(ZeroA(1)) <> 15 Then If Math.Abs(Val(SplitB(1)) * Val(SplitB(5))) = Val(ZeroA(x)) Then FltrAr(6) = 1 'Multiply Again

                    'c. Even Muliples
                    If Math.Abs(Val(SplitB(2)) * Val(SplitB(3))) = Val(ZeroA(1)) Then FltrAr(7) = 1                                            'Multiply Again
                    If Math.Abs(Val(SplitB(2)) * Val(SplitB(3))) = Val(ZeroA(2)) Then FltrAr(7) = 1                                            'Multiply Again
                    If Math.Abs(Val(SplitB(2)) * Val(SplitB(3))) = Val(ZeroA(4)) Then FltrAr(7) = 1                                            'Multiply Again
                    If Math.Abs(Val(SplitB(2)) * Val(SplitB(3))) = Val(ZeroA(5)) Then FltrAr(7) = 1                                            'Multiply Again

                    ' With the example, SplitB(4) = 6 and 2 * 6 = 12 matches field 2, so flag 8 is
                    ' set.
                    If Val(SplitB(4)) > 1 Then If Math.Abs(Val(SplitB(2)) * Val(SplitB(4))) = Val(ZeroA(2)) Then FltrAr(8) = 1                  'Multiply Again
                    If Math.Abs(Val(SplitB(2)) * Val(SplitB(4))) = Val(ZeroA(3)) Then FltrAr(9) = 1                                            'Multiply Again
                    If Math.Abs(Val(SplitB(2)) * Val(SplitB(4))) = Val(ZeroA(4)) Then FltrAr(10) = 1                                           'Multiply Again
                    If Math.Abs(Val(SplitB(2)) * Val(SplitB(4))) = Val(ZeroA(5)) Then FltrAr(11) = 1                                           'Multiply Again

                    If Val(SplitB(5)) > 1 Then If Math.Abs(Val(SplitB(2)) * Val(SplitB(5))) = Val(ZeroA(2)) Then FltrAr(12) = 1                  'Multiply Again
                    If Math.Abs(Val(SplitB(4)) * Val(SplitB(5))) = Val(ZeroA(x)) Then FltrAr(13) = 1                                         'Multiply Again
                    If Val(SplitB(2)) > 1 Then If x > 2 Then If Math.Abs(Val(SplitB(5)) * Val(SplitB(2))) = Val(ZeroA(x)) Then FltrAr(14) = 1 'Multiply Again

                    x += 1
                Loop Until x > 5

                ' BothLastA is shared state filled elsewhere. These flags fire when two or three
                ' times one of its entries equals a field.
                If Math.Abs(Val(BothLastA(1)) * 3) = (Val(ZeroA(1))) Then FltrAr(15) = 1                                            'Multiply Again
                If Math.Abs(Val(BothLastA(1)) * 3) = (Val(ZeroA(3))) Then FltrAr(16) = 1                                            'Multiply Again

                If Math.Abs(Val(BothLastA(1)) * 2) = (Val(ZeroA(4))) Then FltrAr(17) = 1                                            'Multiply Again
                If Math.Abs(Val(BothLastA(1)) * 2) = (Val(ZeroA(5))) Then FltrAr(18) = 1                                            'Multiply Again

                If Math.Abs(Val(BothLastA(2)) * 2) = (Val(ZeroA(1))) Then FltrAr(19) = 1                                            'Multiply Again

                ' Each pass compares twice BothLastA(1) to (5) with field x, and three times each
                ' entry when that entry's field passes its guard. A match in any of the first five
                ' fields sets the flag.
                x = 1
                Do
                    If Math.Abs(Val(BothLastA(1)) * 2) = (Val(ZeroA(x))) Then FltrAr(20) = 1                                    'Multiply Again
                    If Math.Abs(Val(BothLastA(2)) * 2) = (Val(ZeroA(x))) Then FltrAr(21) = 1                                    'Multiply Again
                    If Math.Abs(Val(BothLastA(3)) * 2) = (Val(ZeroA(x))) Then FltrAr(22) = 1                                    'Multiply Again
                    If Math.Abs(Val(BothLastA(4)) * 2) = (Val(ZeroA(x))) Then FltrAr(23) = 1                                    'Multiply Again
                    If Math.Abs(Val(BothLastA(5)) * 2) = (Val(ZeroA(x))) Then FltrAr(24) = 1                                    'Multiply Again

                    If Val(ZeroA(1)) <> 1 Then If Math.Abs(Val(BothLastA(1)) * 3) = (Val(ZeroA(x))) Then FltrAr(25) = 1          'Multiply Again
                    If Val(ZeroA(2)) > 2 Then If Math.Abs(Val(BothLastA(2)) * 3) = (Val(ZeroA(x))) Then FltrAr(26) = 1           'Multiply Again
                    If Val(ZeroA(3)) > 3 Then If Math.Abs(Val(BothLastA(3)) * 3) = (Val(ZeroA(x))) Then FltrAr(27) = 1           'Multiply Again
                    If Val(ZeroA(4)) > 4 Then If Math.Abs(Val(BothLastA(4)) * 3) = (Val(ZeroA(x))) Then FltrAr(28) = 1           'Multiply Again
                    If Val(ZeroA(5)) > 5 Then If Math.Abs(Val(BothLastA(5)) * 3) = (Val(ZeroA(x))) Then FltrAr(29) = 1           'Multiply Again

                    x += 1
                Loop Until x > 5

                ' Save1 marks each check as passed (True) while its flag is still 0.
                Save1(1) = If(FltrAr(1) = 0, True, False)
                Save1(2) = If(FltrAr(2) = 0, True, False)
                Save1(3) = If(FltrAr(3) = 0, True, False)
                Save1(4) = If(FltrAr(4) = 0, True, False)
                Save1(5) = If(FltrAr(5) = 0, True, False)
                Save1(6) = If(FltrAr(6) = 0, True, False)
                Save1(7) = If(FltrAr(7) = 0, True, False)
                Save1(8) = If(FltrAr(8) = 0, True, False)
                Save1(9) = If(FltrAr(9) = 0, True, False)
                Save1(10) = If(FltrAr(10) = 0, True, False)
                Save1(11) = If(FltrAr(11) = 0, True, False)
                Save1(12) = If(FltrAr(12) = 0, True, False)
                Save1(13) = If(FltrAr(13) = 0, True, False)
                Save1(14) = If(FltrAr(14) = 0, True, False)
                Save1(15) = If(FltrAr(15) = 0, True, False)
                Save1(16) = If(FltrAr(16) = 0, True, False)
                Save1(17) = If(FltrAr(17) = 0, True, False)
                Save1(18) = If(FltrAr(18) = 0, True, False)
                Save1(19) = If(FltrAr(19) = 0, True, False)
                Save1(20) = If(FltrAr(20) = 0, True, False)
                Save1(21) = If(FltrAr(21) = 0, True, False)
                Save1(22) = If(FltrAr(22) = 0, True, False)
                Save1(23) = If(FltrAr(23) = 0, True, False)
                Save1(24) = If(FltrAr(24) = 0, True, False)
                Save1(25) = If(FltrAr(25) = 0, True, False)
                Save1(26) = If(FltrAr(26) = 0, True, False)
                Save1(27) = If(FltrAr(27) = 0, True, False)
                Save1(28) = If(FltrAr(28) = 0, True, False)
                Save1(29) = If(FltrAr(29) = 0, True, False)

                ' Skip_Total counts the passed checks, but only when flags 3, 23 and 28 are all
                ' clear; otherwise it stays 0. For example, if only flags 1 and 8 are set, it
                ' reaches 27.
                x = 1
                Do
                    Save1(x) = If(FltrAr(x) = 0, True, False)
                    If Save1(x) = True Then If FltrAr(3) = 0 Then If FltrAr(23) = 0 Then If FltrAr(28) = 0 Then Skip_Total += 1

                    x += 1
                Loop Until x > 29

                ' In answer mode the count for every line is appended to the answers file.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim FileAnswers As String = My.Application.Info.DirectoryPath & "/Database/" & "Answers" & "/" & "Filter19" & ".txt"
                    Dim swAnwers As New StreamWriter(FileAnswers, True)
                    swAnwers.Write(Skip_Total & " " & vbNewLine)
                    swAnwers.Close()
                End If

                ' The loop above leaves x at 30, which is stored in FilterN(19).
                FilterN(19) = x
                If Test_Mode = True Then
                    x = 1
                    Do
                        ' Each failed check is logged with the line's count and its flag number.
                        If Save1(x) = False Then
                            Dim FileP As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/" & "Filter19" & ".txt"            'Test Mode
                            Dim swP As New StreamWriter(FileP, True)
                            swP.Write(Skip_Total & " " & x & vbNewLine)
                            swP.Close()
                        End If

                        x += 1
                    Loop Until x > 29

                    ' Every line is logged with its count and first five fields.
                    Dim FileT As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/" & "Filter19" & ".txt"                         'Test Mode
                    Dim swT As New StreamWriter(FileT, True)
                    swT.Write(Skip_Total & "   " & ZeroA(1) & " " & ZeroA(2) & " " & ZeroA(3) & " " & ZeroA(4) & " " & ZeroA(5) & vbNewLine)        'Write used value to file
                    swT.Close()                                                                                        'Close file
                    My.Application.DoEvents()
                End If

                ' With AutoSetA off in smart-list mode the count is shown in a message box.
                ' Otherwise it goes into SATM(19) and ASAF is set.
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then MsgBox(Skip_Total) Else SATM(19) = Skip_Total : ASAF = True
                ' A line is kept when Skip_Total lies within the inclusive range typed into
                ' SetAnswers.sAF19 and sAF19b and checks 3, 11, 15 and 19 passed. Kept lines are
                ' rebuilt from the six fields with single spaces and stored at ResultsSave.
                ' Rejected lines raise Fnm and lower lblDT by one. CInt throws if either range box
                ' is not numeric.
                If Skip_Total >= CInt(SetAnswers.sAF19.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF19b.Text) AndAlso Save1(3) AndAlso Save1(11) AndAlso Save1(15) AndAlso Save1(19) Then Next_File = True : frmSYDEDEX.lblMatch.Text = "Match" : ResultsSave += 1 : ResultsArray(ResultsSave) = ZeroA(1) & " " & ZeroA(2) & " " & ZeroA(3) & " " & ZeroA(4) & " " & ZeroA(5) & " " & ZeroA(6) : frmSYDEDEX.Ft += 1 : frmSYDEDEX.lblFT.Text = frmSYDEDEX.Ft Else Fnm += 1 : frmSYDEDEX.lblMatch.Text = "No Match" : frmSYDEDEX.lblFNM.Text = Fnm : frmSYDEDEX.lblDT.Text = CInt(frmSYDEDEX.lblDT.Text) - 1

                ' FltrAr lives outside the read loop, so flags 1 to 29 must be cleared before the
                ' next line. False becomes 0 in the Integer array.
                x = 1
                Do
                    Save1(x) = False
                    FltrAr(x) = False

                    x += 1
                Loop Until x > 29

                Skip_Total = 0
                Skip_Total_TM = 0
                ' SavePlace limits the field labels and remaining-time refresh to once every 60
                ' lines, while the progress bar tracks every line.
                SavePlace += 1
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = LineNum
                End With
                If SavePlace >= 60 Then
                    My.Application.DoEvents()
                    With frmSYDEDEX
                        .lblB1.Text = ZeroA(1) : .lblB2.Text = ZeroA(2) : .lblB3.Text = ZeroA(3)
                        .lblB4.Text = ZeroA(4) : .lblB5.Text = ZeroA(5) : .lblB6.Text = ZeroA(6)
                    End With
                    SavePlace = 0 : frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If

            End While
        End Using

        ' Kept lines are appended to the output only when neither the smart-list nor the test-mode
        ' box is checked. Each slot is cleared after it is written.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked AndAlso frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
            frmSYDEDEX.lblMatch.Text = "(Please Wait...)" : frmSYDEDEX.Label5.Text = "Saving Results..." : Dim ResultsF As StreamWriter = New StreamWriter(Path & FilterFileSave, True)         'Save results if not smart list or test mode
            Dim p As Integer = ResultsSave
            x = 1
            While x <= p
                ResultsF.WriteLine(ResultsArray(x))
                With frmSYDEDEX.PBarMain : .Maximum = ResultsSave : .Minimum = 0 : .Value = x : End With : ResultsArray(x) = vbNullString : My.Application.DoEvents()
                x += 1
            End While
            ResultsF.Close()
        End If

        ' The stage number advances only if at least one combination matched. Otherwise the next
        ' stage reads this stage's input again, so lblDT goes back to that input's line count.
        If Next_File = True Then FilterNumber += 1 Else frmSYDEDEX.lblDT.Text = FileLength
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)" : frmSYDEDEX.Label5.Text = "Cleaning..."
        ' After the arrays are released, control passes to the form's CmdStartm_Click_1 handler.
        Erase FltrAr : Erase FileArray : Erase ResultsArray : My.Application.DoEvents() : frmSYDEDEX.lblFilterName.Text = "Finished..." : frmSYDEDEX.Label5.Text = "Finished..." : frmSYDEDEX.lblMatch.Text = "..." : frmSYDEDEX.picWait.Visible = False : frmSYDEDEX.CmdStartm_Click_1(Nothing, EventArgs.Empty)

    End Sub

#End Region

End Class
End Namespace
