' Runs one pass of a hot/cold lottery filter inside the constructor: it reads candidate lines from
' a filter file, scores each against three tests, and keeps the lines whose score falls inside the
' range typed into SetAnswers. Past draws that DbCountPrevious loads into BothLastA are tallied
' per place, and the tally marks a number hot (three or more appearances at that place) or cold
' (two or fewer). Shared state links one step to the next: FilterNumber picks the input and output
' file names, and lblDT on frmSYDEDEX carries the kept-line count forward. Kept lines are appended
' to the output file unless the Smart List or test-mode boxes are checked, and the constructor
' ends by invoking the form's CmdStartm_Click_1 handler.
Namespace Filters
Public Class Filter25
    Public Sub New()
        ' GetFilterFileName picks the default input; the two checkboxes below override it and
        ' restart the step numbering at 1, and the chkBoxCA choice wins when both are checked.
        FilterFile = GetFilterFileName(FilterFile)

        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If

        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If

        ' These per-line counters are declared once for the whole file, so they are zeroed by hand
        ' after each line; the 70-slot tables are indexed directly by ball number.
        Dim Save As Integer
        Dim Equals4 As Integer
        Dim Place(70) As String
        Dim PlaceMisc(70) As String
        Dim PlaceFreq(70) As String
        Dim PlaceHS(70) As String
        Dim PlaceCS(70) As String
        Dim iSave1 As Integer
        Dim iSave2 As Integer
        Dim iSave As Integer
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        SALoad = True
        DoEvents()
        ' Only the first step counts the lines of its input; later steps take the count from
        ' lblDT, which the previous step left holding its kept-line count.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            DoEvents()
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength
        End If

        DoEvents()
        frmSYDEDEX.Label5.Text = "Loading Previous values..."
        DoEvents()

        DbCountPrevious(FilterFilePrevious)
        ' Each table counts how often each number came at one place in the past draws, which
        ' BothLastA holds five numbers a draw: Place the first number, PlaceMisc the second,
        ' PlaceFreq the third, PlaceHS the fourth and PlaceCS the fifth.
        For y = 1 To CountTotalPrevious * 5 Step 5
            Place(Val(BothLastA(y))) += 1 : PlaceMisc(Val(BothLastA(y + 1))) += 1 : PlaceFreq(Val(BothLastA(y + 2))) += 1
            PlaceHS(Val(BothLastA(y + 3))) += 1 : PlaceCS(Val(BothLastA(y + 4))) += 1
        Next

        If FilterNumber > 1 Then
            ' A later step reads the previous step's output, so step 3 reads lotto_filter2.txt and
            ' writes lotto_filter3.txt.
            FilterFile = string.Format("lotto_filter{0}.txt", FilterNumber - 1)
            FileLength = CInt(frmSYDEDEX.lblDT.Text)
        End If
        If FilterNumber < 1 Then FilterNumber = 1
        DoEvents()
        Next_File = False
        FilterFileSave = String.Format("lotto_filter{0}.txt", FilterNumber)
        FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)
        ' The old output is removed first because the writer below appends to it; Smart List runs
        ' and Test_Mode leave it in place.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked AndAlso Not Test_Mode Then
            If IO.File.Exists(FileDel) = True Then
                IO.File.Delete(FileDel)
            End If
        End If
        frmSYDEDEX.lblFilterName.Text = "(Hot / Cold Filter)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        DoEvents()

        Dim Ball(7) As String
        Dim Tens(7) As String
        Dim Units(7) As String
        ' Both buffers are sized from FileLength and filled from index 1, so the input must not
        ' hold more lines than FileLength says.
        Dim Data1(FileLength) As String
        Dim Data2(FileLength) As String
        DoEvents()
        Dim FileLoop = 0
        Using fline1 As New IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
            While fline1.Peek >= 0
                FileLoop = FileLoop + 1
                Data1(FileLoop) = fline1.ReadLine()
                ' Each line is fixed-width, with six two-character balls starting at columns 1, 4,
                ' 7, 10, 13 and 16, so "03 12 25 40 51 07" gives Ball(1)="03" and Ball(6)="07".
                Ball(6) = Mid(Data1(FileLoop), 16, 2)
                Ball(5) = Mid(Data1(FileLoop), 13, 2)
                Ball(4) = Mid(Data1(FileLoop), 10, 2)
                Ball(3) = Mid(Data1(FileLoop), 7, 2)
                Ball(2) = Mid(Data1(FileLoop), 4, 2)
                Ball(1) = Mid(Data1(FileLoop), 1, 2)
                Tens(1) = Mid(Ball(1), 1, 1)
                Tens(2) = Mid(Ball(2), 1, 1)
                Tens(3) = Mid(Ball(3), 1, 1)
                Tens(4) = Mid(Ball(4), 1, 1)
                Tens(5) = Mid(Ball(5), 1, 1)
                Tens(6) = Mid(Ball(6), 1, 1)
                Units(1) = Mid(Ball(1), 2, 1)
                Units(2) = Mid(Ball(2), 2, 1)
                Units(3) = Mid(Ball(3), 2, 1)
                Units(4) = Mid(Ball(4), 2, 1)
                Units(5) = Mid(Ball(5), 2, 1)
                Units(6) = Mid(Ball(6), 2, 1)
                DoEvents()
                ' Only the first five balls are scored; Ball(6) goes into the saved line and the
                ' labels but takes no part in any test. Save counts how many of the five fall in
                ' this first list.
                For x = 1 To 5
                    Select Case Val(Ball(x))
                        Case 6, 19, 31, 32, 33, 36, 37, 39, 47, 55, 61
                            Save = Save + 1
                    End Select
                Next
                ' Equals4 likewise counts how many of the first five balls fall in the second
                ' list.
                For x = 1 To 5
                    Select Case Val(Ball(x))
                        Case 1, 4, 5, 13, 25, 27, 29, 41, 43, 49, 52, 53, 57
                            Equals4 = Equals4 + 1
                    End Select
                Next
                ' Each position matches at most one x, so each ball in 1 to 70 adds exactly one to
                ' iSave1 when its number came two or fewer times at that place, or to iSave2 when
                ' it came three or more times; Ball(2)="17" with PlaceMisc(17)="4" counts as hot.
                For x = 1 To 70
                    If CInt(Place(x)) <= 2 Then
                        If Val(Ball(1)) = x Then iSave1 = iSave1 + 1
                    End If
                    If CInt(Place(x)) >= 3 Then
                        If Val(Ball(1)) = x Then iSave2 = iSave2 + 1
                    End If
                    If CInt(PlaceMisc(x)) <= 2 Then
                        If Val(Ball(2)) = x Then iSave1 = iSave1 + 1
                    End If
                    If CInt(PlaceMisc(x)) >= 3 Then
                        If Val(Ball(2)) = x Then iSave2 = iSave2 + 1
                    End If
                    If CInt(PlaceFreq(x)) <= 2 Then
                        If Val(Ball(3)) = x Then iSave1 = iSave1 + 1
                    End If
                    If CInt(PlaceFreq(x)) >= 3 Then
                        If Val(Ball(3)) = x Then iSave2 = iSave2 + 1
                    End If
                    If CInt(PlaceHS(x)) <= 2 Then
                        If Val(Ball(4)) = x Then iSave1 = iSave1 + 1
                    End If
                    If CInt(PlaceHS(x)) >= 3 Then
                        If Val(Ball(4)) = x Then iSave2 = iSave2 + 1
                    End If
                    If CInt(PlaceCS(x)) <= 2 Then
                        If Val(Ball(5)) = x Then iSave1 = iSave1 + 1
                    End If
                    If CInt(PlaceCS(x)) >= 3 Then
                        If Val(Ball(5)) = x Then iSave2 = iSave2 + 1
                    End If
                Next
                ' The split passes only with all five balls in range and at most two of them hot:
                ' 5/0, 4/1 or 3/2 cold/hot.
                If iSave2 = 0 AndAlso iSave1 = 5 Then iSave = 1
                If iSave2 = 1 AndAlso iSave1 = 4 Then iSave = 1
                If iSave2 = 2 AndAlso iSave1 = 3 Then iSave = 1
                ' The three pass/fail tests are: at most three balls from the second list, the
                ' cold/hot split above, and at most three balls from the first list.
                Save1(1) = (Equals4 <= 3)
                Save1(2) = (iSave = 1)
                Save1(3) = (Save <= 3)
                ' Skip_Total becomes the number of tests passed, from 0 to 3.
                For x = 1 To 3
                    If Save1(x) Then Skip_Total = Skip_Total + 1
                Next
                FilterN(25) = x
                ' In Smart List mode without AutoSetA, each line's score is shown in a message
                ' box; otherwise the score is stored in SATM(25) and ASAF is raised.
                If Not AutoSetA AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else
                    SATM(25) = CStr(Skip_Total)
                    ASAF = True
                End If
                ' A line is kept when its score lies within the inclusive bounds sAF25 to sAF25b.
                ' With bounds 2 and 3, a line with Equals4=2, four hot positions and Save=1 passes
                ' two tests and is kept.
                If Skip_Total >= CInt(SetAnswers.sAF25.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF25b.Text) Then
                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match"
                    ResultsSave = ResultsSave + 1
                    Data2(ResultsSave) = string.Format("{0} {1} {2} {3} {4} {5}",
                                                       Ball(1), Ball(2), Ball(3), Ball(4), Ball(5), Ball(6))
                    With frmSYDEDEX
                        .Ft += 1
                        .lblFT.Text = .Ft
                    End With
                Else
                    Fnm += 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        ' Each rejected line lowers lblDT, so it ends up holding the number kept
                        ' (put back below if none is); a later filter step reads it back as its
                        ' FileLength.
                        .lblDT.Text = Val(.lblDT.Text) - 1
                    End With
                End If
                iSave = 0
                iSave2 = 0
                iSave1 = 0
                Equals4 = 0
                Save = 0
                Skip_Total = 0

                For x = 1 To 3
                    Save1(x) = False
                Next
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = FileLoop
                End With
                ' The ball labels and remaining time refresh only every 60 lines; SavePlace is not
                ' local, so its count carries over between calls.
                SavePlace += 1
                If SavePlace >= 60 Then
                    DoEvents()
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
            End While
        End Using
        ' Smart List and test-mode runs write nothing; otherwise kept lines are appended to
        ' FilterFileSave under Path.
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
        ElseIf frmSYDEDEX.chkBoxTM.CheckState = CheckState.Checked Then
        Else
            With frmSYDEDEX
                .lblMatch.Text = "(Please Wait...)"
                .Label5.Text = "Saving Results..."
            End With
            Dim objWriter As New IO.StreamWriter(string.Format("{0}{1}", Path, FilterFileSave), True)
            For x = 1 To ResultsSave
                objWriter.WriteLine(Data2(x))
                With frmSYDEDEX.PBarMain
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                End With
                ' Each entry is cleared once it is written, so the buffer is released as the loop
                ' goes.
                Data2(x) = Nothing
                DoEvents()
                With frmSYDEDEX.PBarMain
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                End With
            Next
            objWriter.Close()
        End If
        ' The step number moves on only when at least one line matched, so with no matches the
        ' next step reuses the same file names and reads this step's input again; lblDT, lowered
        ' for each rejected line, is put back to the input's line count.
        If Next_File = True Then FilterNumber = FilterNumber + 1 Else frmSYDEDEX.lblDT.Text = FileLength
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        Erase Data1
        Erase Data2
        DoEvents()

        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Finishing calls the form's CmdStartm_Click_1 handler directly, with no sender, to
            ' hand control back.
            .CmdStartm_Click_1(Nothing, System.EventArgs.Empty)
        End With
    End Sub
End Class
End Namespace
