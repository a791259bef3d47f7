' Runs one filtering step over a file of six-number combinations, all inside the Filter14
' constructor. It picks the input file from the form's checkboxes and FilterNumber, then reads it
' line by line and counts how many of the six two-digit fields PrimeNumberCheck accepts. A line is
' kept when the resulting Skip_Total lies inside the range typed into SetAnswers.sAF14 and sAF14b.
' Kept lines are appended to lotto_filter{FilterNumber}.txt, which the next step reads as
' lotto_filter{N-1}.txt. Shared globals and frmSYDEDEX labels carry state between steps: lblDT
' holds the surviving line count, and the closing call to CmdStartm_Click_1 starts the next run.
Imports System.IO
Namespace Filters
Public Class Filter14
    Public Sub New()
        ' The input name comes from GetFilterFile first. Either checkbox below overrides it and
        ' forces FilterNumber to 1, and if both are checked the CA file wins because it is
        ' assigned last.
        FilterFile = GetFilterFile.GetFilterFileName(FilterFile)

        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If

        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If

        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        SALoad = True
        ' Only a first step counts lines on disk: DbCount sets CountTotal, which becomes
        ' FileLength and sizes the arrays below.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength
        End If
        ' Later steps read the previous step's output and take its length from lblDT, which the
        ' previous run left as its line count minus its rejected lines.
        If FilterNumber > 1 Then
            FilterFile = String.Format("lotto_filter{0}.txt", (FilterNumber) - 1)
            FileLength = CInt(frmSYDEDEX.lblDT.Text)
        End If
        ' A zero or negative FilterNumber was already handled as a first step above, so this clamp
        ' only affects the output file name.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If

        My.Application.DoEvents()
        Next_File = False
        FilterFileSave = String.Format("lotto_filter{0}.txt", FilterNumber)
        FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)
        ' Results are appended to this file later, so an old copy is removed first to keep runs
        ' from piling onto each other.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Test_Mode = False Then
                If File.Exists(FileDel) Then File.Delete(FileDel)
            End If
        End If
        ' The test-mode logs are also appended to once per line, so each run starts them empty.
        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter14.txt"
            If File.Exists(FileDel) Then File.Delete(FileDel)
        End If
        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter14.txt"
            If File.Exists(FileDel) Then File.Delete(FileDel)
        End If

        frmSYDEDEX.lblFilterName.Text = "(Prime Number Test)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        ' Both arrays have upper bound FileLength and are filled from index 1, so slot 0 is never
        ' used.
        Dim buffer(FileLength) As String
        Dim Results(FileLength) As String
        Dim PrimeNumberCounter As Integer
        Dim FilteredNumber_a As Integer = 0
        Dim FilteredNumber_b As Integer = 0
        Dim FilteredNumber_c As Integer = 0
        Dim FilteredNumber_d As Integer
        Dim iCount As Integer = 0

        If Test_Mode Then
            ' Test mode reads this fixed file, but FileLength still comes from the choice made
            ' above.
            FilterFile = "Smart_List--(Test).txt"
        End If

        Using sr As New IO.StreamReader(My.Application.Info.DirectoryPath & ("/Database/Filters/") & FilterFile)
            While sr.Peek() >= 0
                If Test_Mode = True Then
                    TestModeiCount = TestModeiCount + 1
                    TestModeiCount_T = TestModeiCount_T + 1
                    Dim Last15ws = New Last15
                    Last15ws.Last15WithSingles()
                    Dim Last15wssp = New Last15SecondPass
                    Last15wssp.Last15WithSingles_Second_Pass()
                End If
                iCount = iCount + 1
                buffer(iCount) = sr.ReadLine()
                Dim buffArray(7) As String
                ' Each line is read as six two-character fields at columns 1, 4, 7, 10, 13 and 16.
                ' For "05 11 17 22 29 41", buffArray(1) is "05" and buffArray(6) is "41"; slots 0
                ' and 7 stay empty.
                buffArray(6) = Mid$(buffer(iCount), 16, 2)
                buffArray(5) = Mid$(buffer(iCount), 13, 2)
                buffArray(4) = Mid$(buffer(iCount), 10, 2)
                buffArray(3) = Mid$(buffer(iCount), 7, 2)
                buffArray(2) = Mid$(buffer(iCount), 4, 2)
                buffArray(1) = Mid$(buffer(iCount), 1, 2)
                Dim buffArray_one(7) As String
                buffArray_one(1) = Mid$(buffArray(1), 1, 1)
                buffArray_one(2) = Mid$(buffArray(2), 1, 1)
                buffArray_one(3) = Mid$(buffArray(3), 1, 1)
                buffArray_one(4) = Mid$(buffArray(4), 1, 1)
                buffArray_one(5) = Mid$(buffArray(5), 1, 1)
                buffArray_one(6) = Mid$(buffArray(6), 1, 1)
                Dim buffArray_two(7) As String
                buffArray_two(1) = Mid$(buffArray(1), 2, 1)
                buffArray_two(2) = Mid$(buffArray(2), 2, 1)
                buffArray_two(3) = Mid$(buffArray(3), 2, 1)
                buffArray_two(4) = Mid$(buffArray(4), 2, 1)
                buffArray_two(5) = Mid$(buffArray(5), 2, 1)
                buffArray_two(6) = Mid$(buffArray(6), 2, 1)

                ' Val turns each field into a number, so "05" becomes 5. The loop counts the
                ' fields for which PrimeNumberCheck returns True, using the shared variable x that
                ' later loops reuse.
                x = 1
                Do
                    If PrimeNumberCheck(Val(buffArray(x))) = True Then
                        PrimeNumberCounter = PrimeNumberCounter + 1
                    End If
                    x = x + 1
                Loop While x <= 6
                ' A line passes when at most three fields are accepted. A count of 3 sets Save1(1)
                ' to True and raises Skip_Total by one, while a count of 4 leaves it unchanged.
                ' Since Skip_Total is reset at the end of each line, it ends at 0 or 1 per line.
                Save1(1) = PrimeNumberCounter <= 3
                If Save1(1) = True Then Skip_Total = Skip_Total + 1

                ' After the loop x is 7.
                FilterN(14) = x
                ' In test mode a line whose Save1(1) is False is logged to the Failed file with x
                ' as the test index. Because the loop bound is 1, only Save1(1) is checked. Every
                ' line is then logged with its Skip_Total and first five fields.
                If Test_Mode = True Then
                    x = 1
                    Do
                        If Save1(x) = False Then
                            Dim OutFile3S As String = My.Application.Info.DirectoryPath & ("/Database/Previous/TestMode/Failed/Filter14.txt")
                            Dim sw2 As StreamWriter
                            sw2 = New StreamWriter(OutFile3S, True)
                            sw2.Write(Skip_Total & " " & FilteredNumber_a & " " & FilteredNumber_b & " " & FilteredNumber_c & " " & FilteredNumber_d & " " & x & vbCrLf)
                            sw2.Close()
                        End If
                        x = x + 1
                    Loop While x <= 1
                    Dim fName As String = My.Application.Info.DirectoryPath & ("/Database/Previous/TestMode/Filter14.txt")
                    Dim sw As StreamWriter
                    sw = New StreamWriter(fName, True)
                    sw.Write(Skip_Total & "   " & buffArray(1) & " " & buffArray(2) & " " & buffArray(3) & " " & buffArray(4) & " " & buffArray(5) & vbCrLf)
                    sw.Close()
                    My.Application.DoEvents()
                End If

                ' With SL checked and AutoSetA off, each line's Skip_Total is shown in a message
                ' box; otherwise it is stored in SATM(14) and ASAF is set.
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else
                    SATM(14) = Skip_Total
                    ASAF = True
                End If
                ' Skip_Total must lie in the inclusive range from sAF14 to sAF14b. Setting both to
                ' 1 keeps only lines with at most three accepted fields, while 0 to 0 keeps the
                ' rest. Non-numeric text in either box makes CInt throw.
                If Skip_Total >= CInt(SetAnswers.sAF14.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF14b.Text) Then
                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match"
                    ResultsSave = ResultsSave + 1
                    Results(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", buffArray(1), buffArray(2), buffArray(3), buffArray(4), buffArray(5), buffArray(6))
                    With frmSYDEDEX
                        .Ft = .Ft + 1
                        .lblFT.Text = .Ft
                    End With

                Else
                    Fnm = Fnm + 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        ' Each rejected line lowers lblDT by one, so after the loop it holds the
                        ' number of kept lines, which the next step reads as its FileLength.
                        .lblDT.Text = CInt(.lblDT.Text) - 1
                    End With
                End If
                ' Per-line state is reset here because these counters are not cleared at the top
                ' of the loop.
                Save1(1) = False
                PrimeNumberCounter = 0
                Skip_Total = 0
                Skip_Total_TM = 0
                SavePlace = SavePlace + 1
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = iCount
                End With
                ' The labels and DoEvents are refreshed every 60 lines to keep the form responsive
                ' without redrawing on each line; SavePlace is not reset at the start of this
                ' method.
                If SavePlace >= 60 Then
                    My.Application.DoEvents()
                    With frmSYDEDEX
                        .lblB1.Text = buffArray(1)
                        .lblB2.Text = buffArray(2)
                        .lblB3.Text = buffArray(3)
                        .lblB4.Text = buffArray(4)
                        .lblB5.Text = buffArray(5)
                        .lblB6.Text = buffArray(6)
                    End With
                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If
            End While
        End Using
        ' Kept lines are appended to Path plus the output name, in the order they were kept.
        ' Nothing is saved when SL or TM is checked.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
                frmSYDEDEX.Label5.Text = "Saving Results..."
                Dim sw2 As StreamWriter
                sw2 = New StreamWriter(Path & FilterFileSave, True)
                For x = 1 To ResultsSave
                    sw2.WriteLine(Results(x))
                    With frmSYDEDEX.PBarMain
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = x
                    End With

                    ' Each entry is cleared as soon as it is written, releasing its string.
                    Results(x) = Nothing
                    My.Application.DoEvents()
                Next
                sw2.Close()

            End If
        End If
        ' FilterNumber advances only when at least one combination matched. Otherwise the next step
        ' reads this step's input again, so lblDT goes back to its line count.
        If Next_File = True Then FilterNumber = FilterNumber + 1 Else frmSYDEDEX.lblDT.Text = FileLength
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        buffer = Nothing
        Results = Nothing
        My.Application.DoEvents()
        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Calling the start handler directly begins the next step. That step reads this step's
            ' output when FilterNumber advanced, and this step's input again when it did not.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With


    End Sub

End Class
End Namespace
