' Scores each candidate line of an input filter file against a file of past drawings, and keeps
' the lines whose score falls inside a range set on the SetAnswers form. Constructing Filter29
' does all the work. It picks the input file from the shared FilterNumber and the form's check
' boxes, and loads the past drawings twice: once into row arrays, and once into arrays plus
' tallies of each first number. It then reads the input line by line, fills 28 pass flags, counts
' the flags that pass and sorts the line into kept or rejected. Kept lines go to the next numbered
' output file, and lblDT carries the kept count to the next stage, which reads it back as its
' input length.
Imports System.IO

Namespace Filters
Public Class Filter29
    ''' <summary>
    ''' Everything runs inside the constructor, so New Filter29 blocks on file reads for the whole
    ''' input and keeps the UI responsive only through the DoEvents calls spread through the loops.
    ''' </summary>
    Sub New()
        Const Fnumber As Integer = 29
        Const FilterName As String = "Compare with Previous Drawings"
        ' The name from GetFilterFileName can be overridden. The Smart List and CA check boxes
        ' each force their own file and reset FilterNumber to 1, and with both checked the CA file
        ' wins because its test runs second.
        FilterFile = GetFilterFileName(FilterFile)

        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If

        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If

        ' count(1) to count(28) hold the per-candidate check results; the array has 101 slots, but
        ' only 1 to 28 are cleared after each line.
        Dim count(100) As Integer

        Dim iCount As Integer

        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0

        SALoad = True

        My.Application.DoEvents()
        ' Only the first filter (or a FilterNumber below 1) counts the input file. Later filters
        ' take their length from lblDT instead.
        If FilterNumber <= 1 Then

            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()

            ' DbCount sets CountTotal, which becomes both FileLength and the lblDT figure that the
            ' reject branch later counts down.
            DbCount(FilterFile)

            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength

        End If

        My.Application.DoEvents()
        frmSYDEDEX.Label5.Text = "Loading Previous values..."
        My.Application.DoEvents()
        ' FileLengthP sizes the past-drawing arrays below, so it must be at least the number of
        ' lines in MM_Drawings_Compare.txt, because the fill loop indexes from 1 up to that line
        ' count.
        DbCountPrevious(FilterFilePrevious)

        FileLengthP = CountTotalPrevious

        ' From stage 2 on, the input is the previous stage's output, so stage 3 reads
        ' lotto_filter2.txt. Its length is the kept count left in lblDT, not a fresh line count.
        If FilterNumber > 1 Then
            FilterFile = String.Format("lotto_filter{0}.txt", FilterNumber - 1)
            FileLength = CLng(frmSYDEDEX.lblDT.Text)
        End If


        If FilterNumber < 1 Then
            FilterNumber = 1

        End If
        My.Application.DoEvents()

        Next_File = False

        ' The output name follows the stage number, so the file this stage writes is the one the
        ' next stage opens as its input.
        FilterFileSave = String.Format("lotto_filter{0}.txt", FilterNumber)
        FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)


        ' Old output is removed only in a normal run; with Smart List checked or in test mode, the
        ' existing file stays.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Not Test_Mode Then
                If File.Exists(FileDel) Then
                    File.Delete(FileDel)
                End If
            End If
        End If

        ' Both test-mode logs are later opened for appending, so they are deleted here to start
        ' each run empty.
        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter" & Fnumber & ".txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If

        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter" & Fnumber & ".txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If

        ' The CA answers file also gets one appended line per candidate, so it is cleared before
        ' the run.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter" & Fnumber & ".txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If

        frmSYDEDEX.lblFilterName.Text = "(" & FilterName & ")"

        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"

        My.Application.DoEvents()

        ' All row arrays are filled from index 1, so slot 0 stays empty.
        Dim num(FileLengthP) As String

        Dim WB1(FileLengthP) As String
        Dim WB2(FileLengthP) As String
        Dim WB3(FileLengthP) As String
        Dim WB4(FileLengthP) As String
        Dim WB5(FileLengthP) As String
        Dim SFCn As String
        Dim cRow As Integer = 0
        frmSYDEDEX.Label5.Text = "Calculating Previous Values..."
        My.Application.DoEvents()
        ' Each line is read as fixed-width text with two-character fields at columns 1, 4, 7, 10
        ' and 13, so "05 12 23 34 45" gives WB1 "05" through WB5 "45".
        Using MyReader As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/MM_Drawings_Compare.txt")
            Do While MyReader.Peek() >= 0
                ' In test mode, each past-drawing line also advances both test counters and then
                ' runs Last15 and Last15SecondPass.
                If Test_Mode Then
                    TestModeiCount = TestModeiCount + 1
                    TestModeiCount_T = TestModeiCount_T + 1


                    Dim L15 As New Last15
                    L15.Last15WithSingles()

                    Dim L15Sp As New Last15SecondPass
                    L15Sp.Last15WithSingles_Second_Pass()

                End If
                cRow = cRow + 1
                num(cRow) = MyReader.ReadLine()
                WB1(cRow) = Mid(num(cRow), 1, 2)
                WB2(cRow) = Mid(num(cRow), 4, 2)
                WB3(cRow) = Mid(num(cRow), 7, 2)
                WB4(cRow) = Mid(num(cRow), 10, 2)
                WB5(cRow) = Mid(num(cRow), 13, 2)

                ' Value tracks cRow, which has to stay within FileLengthP or the progress bar
                ' rejects the assignment.
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLengthP
                    .Minimum = 0
                    .Value = cRow

                End With
                My.Application.DoEvents()
            Loop
        End Using

        ' A second pass over the same file fills fixed 25552-slot arrays, which only the
        ' first-number range scan uses, so the file can have at most 25551 lines here.
        Dim cRowDigit(25551) As String
        Dim WB1Digit(25551) As String
        Dim WB2Digit(25551) As String
        Dim WB3Digit(25551) As String
        Dim WB4Digit(25551) As String
        Dim WB5Digit(25551) As String
        Dim LastRow As Integer = 0
        Dim FirstRow As Integer = 0
        Dim Match1 As Integer = 0
        Dim Match2 As Integer = 0
        Dim Match3 As Integer = 0
        Dim Match4 As Integer = 0
        Dim Match5 As Integer = 0
        Dim Match6 As Integer = 0
        Dim Match7 As Integer = 0
        Dim Match8 As Integer = 0
        Dim Match9 As Integer = 0
        Dim Match10 As Integer = 0
        Dim Match11 As Integer = 0
        Dim Match12 As Integer = 0
        Dim Match13 As Integer = 0
        Dim Match14 As Integer = 0
        Dim Match15 As Integer = 0
        Dim Match16 As Integer = 0
        Dim Match17 As Integer = 0
        Dim cRow2_15 As Integer = 0

        Using MyReader As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/MM_Drawings_Compare.txt")
            Do While MyReader.Peek() >= 0

                cRow2_15 = cRow2_15 + 1
                cRowDigit(cRow2_15) = MyReader.ReadLine()
                WB1Digit(cRow2_15) = Mid(cRowDigit(cRow2_15), 1, 2)
                WB2Digit(cRow2_15) = Mid(cRowDigit(cRow2_15), 4, 2)
                WB3Digit(cRow2_15) = Mid(cRowDigit(cRow2_15), 7, 2)
                WB4Digit(cRow2_15) = Mid(cRowDigit(cRow2_15), 10, 2)
                WB5Digit(cRow2_15) = Mid(cRowDigit(cRow2_15), 13, 2)

                ' These tallies count the drawings whose first number is 1 through 17, one
                ' variable per value: MatchN counts the drawings whose first number is N.
                If Val(WB1Digit(cRow2_15)) = 1 Then
                    Match1 = Match1 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 2 Then
                    Match2 = Match2 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 3 Then
                    Match3 = Match3 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 4 Then
                    Match4 = Match4 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 5 Then
                    Match5 = Match5 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 6 Then
                    Match6 = Match6 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 7 Then
                    Match7 = Match7 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 8 Then
                    Match8 = Match8 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 9 Then
                    Match9 = Match9 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 10 Then
                    Match10 = Match10 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 11 Then
                    Match11 = Match11 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 12 Then
                    Match12 = Match12 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 13 Then
                    Match13 = Match13 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 14 Then
                    Match14 = Match14 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 15 Then
                    Match15 = Match15 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 16 Then
                    Match16 = Match16 + 1
                End If


                If Val(WB1Digit(cRow2_15)) = 17 Then
                    Match17 = Match17 + 1
                End If

                With frmSYDEDEX.PBarMain
                    .Maximum = FileLengthP
                    .Minimum = 0
                    .Value = cRow2_15

                End With
                My.Application.DoEvents()
            Loop
        End Using

        frmSYDEDEX.Label5.Text = "Running Filter..."

        ' Combo and SaveResults are sized by FileLength. SaveResults is indexed by the shared
        ' ResultsSave counter, which is advanced in this constructor but not zeroed in it.
        Dim Combo(FileLength) As String
        Dim SaveResults(FileLength) As String
        Dim ArrayCount As Integer = 0
        ' In test mode, the input is always the fixed test list, whatever file was chosen above.
        If Test_Mode Then FilterFile = "Smart_List--(Test).txt"
        Using MyReader As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
            'Loop through the whole file until the end
            Do While MyReader.Peek() >= 0
                ArrayCount = ArrayCount + 1
                Combo(ArrayCount) = MyReader.ReadLine()

                ' Six fields are read at columns 1, 4, 7, 10, 13 and 16. The checks use only the
                ' first five; the sixth is carried into the saved line and the display.
                Dim str(7) As String
                str(6) = Mid(Combo(ArrayCount), 16, 2)
                str(5) = Mid(Combo(ArrayCount), 13, 2)
                str(4) = Mid(Combo(ArrayCount), 10, 2)
                str(3) = Mid(Combo(ArrayCount), 7, 2)
                str(2) = Mid(Combo(ArrayCount), 4, 2)
                str(1) = Mid(Combo(ArrayCount), 1, 2)
                y = 0
                '***NOTES***
                '***Mid$("345",1,1) = "3" From 3 spaces start at 1 show 1 number
                '***Mid$("345",2,2) = "45" From 3 spaces start at 2 show 2 numbers

                For x = 1 To 5
                    ' y advances with x, so each pass compares candidate number x against all five
                    ' numbers of past-drawing row x, and count(1) totals those hits over rows 1 to
                    ' 5. If candidate number 2 is 14 and row 2 holds 14, the total rises by 1.
                    y += 1
                    If Val(str(y)) = Val(WB1(x)) Then count(1) += 1
                    If Val(str(y)) = Val(WB2(x)) Then count(1) += 1
                    If Val(str(y)) = Val(WB3(x)) Then count(1) += 1
                    If Val(str(y)) = Val(WB4(x)) Then count(1) += 1
                    If Val(str(y)) = Val(WB5(x)) Then count(1) += 1
                    ' Assigning the halved Double to an Integer rounds it, with .5 going to the
                    ' even integer: 25 gives 12.5 and then 12, while 27 gives 13.5 and then 14.
                    Dim half1 As Integer = Math.Abs(Val(WB1(x)) / 2)
                    Dim half2 As Integer = Math.Abs(Val(WB2(x)) / 2)
                    Dim half3 As Integer = Math.Abs(Val(WB3(x)) / 2)

                    Dim half4 As Integer = Math.Abs(Val(WB4(x)) / 2)
                    Dim half5 As Integer = Val(WB5(x)) / 2

                    ' count(14) and count(15) flag a fourth or fifth candidate number equal to
                    ' MdlRoundUp.RoundUp of that row's half with argument 5, for any of rows 1 to
                    ' 5.
                    If Val(str(4)) = Val(MdlRoundUp.RoundUp(half4, 5)) Then count(14) = 1
                    If Val(str(5)) = Val(MdlRoundUp.RoundUp(half5, 5)) Then count(15) = 1
                Next

                For x = 1 To 5
                    ' xy runs from 2 to 19, so count(9) flags a fourth candidate number that is 2
                    ' to 19 times the fourth number of one of rows 1 to 5. With a row value of 7,
                    ' a candidate of 21 (7 times 3) is flagged. count(10) does the same for the
                    ' fifth number.
                    For xy = 2 To 20 - 1
                        If Val(str(4)) = Math.Abs(Val(WB4(x)) * xy) Then count(9) = 1

                        If Val(str(5)) = Math.Abs(Val(WB5(x)) * xy) Then count(10) = 1
                    Next

                Next

                'Parses the whole text file and checks all entries
                For x = 1 To FileLengthP
                    ' Each test joins the Val results as text, so leading zeros drop and "05"
                    ' matches 5. count(16) marks a full five-number repeat of any past row, and
                    ' counts 17 to 22 mark repeats of fixed position subsets, such as positions 2
                    ' to 4 or positions 1, 2, 4 and 5.
                    If $"{Val(str(1))}{Val(str(2))}{Val(str(3))}{Val(str(4))}{Val(str(5))}" = $"{Val(WB1(x))}{Val(WB2(x))}{Val(WB3(x))}{Val(WB4(x))}{Val(WB5(x))}" Then count(16) = 1
                    If $"{Val(str(2))}{Val(str(3))}{Val(str(4))}" = $"{Val(WB2(x))}{Val(WB3(x))}{Val(WB4(x))}" Then count(17) = 1
                    If $"{Val(str(1))}{Val(str(2))}{Val(str(3))}{Val(str(4))}" = $"{Val(WB1(x))}{Val(WB2(x))}{Val(WB3(x))}{Val(WB4(x))}" Then count(18) = 1
                    If $"{Val(str(2))}{Val(str(3))}{Val(str(4))}{Val(str(5))}" = $"{Val(WB2(x))}{Val(WB3(x))}{Val(WB4(x))}{Val(WB5(x))}" Then count(19) = 1
                    If $"{Val(str(1))}{Val(str(2))}{Val(str(4))}{Val(str(5))}" = $"{Val(WB1(x))}{Val(WB2(x))}{Val(WB4(x))}{Val(WB5(x))}" Then count(20) = 1
                    If $"{Val(str(1))}{Val(str(2))}{Val(str(3))}" = $"{Val(WB1(x))}{Val(WB2(x))}{Val(WB3(x))}" Then count(21) = 1

                    If $"{Val(str(3))}{Val(str(4))}{Val(str(5))}" = $"{Val(WB3(x))}{Val(WB4(x))}{Val(WB5(x))}" Then count(22) = 1
                Next

                For x = 1 To 100
                    ' count(23) counts how many of rows 1 to 100 share both the first and the
                    ' fifth number, and the line passes that check when at most 7 do; these
                    ' indexes need at least 100 past rows.
                    If $"{Val(str(1))}{Val(str(5))}" = $"{Val(WB1(x))}{Val(WB5(x))}" Then count(23) += 1

                Next
                ' For first number n, the row range runs from the tally of drawings starting with
                ' n-1 to the tally starting with n. For example, tallies of 12 and 30 scan rows 12
                ' to 30, and tallies of 40 and 35 scan nothing. A first number outside 1 to 17
                ' scans nothing, so no range carries over from the line before.
                Select Case Val(str(1))
                    Case 1
                        LastRow = Match1
                        FirstRow = 1
                    Case 2
                        LastRow = Match2
                        FirstRow = Match1
                    Case 3
                        LastRow = Match3
                        FirstRow = Match2
                    Case 4
                        LastRow = Match4
                        FirstRow = Match3
                    Case 5
                        LastRow = Match5
                        FirstRow = Match4
                    Case 6
                        LastRow = Match6
                        FirstRow = Match5
                    Case 7
                        LastRow = Match7
                        FirstRow = Match6
                    Case 8
                        LastRow = Match8
                        FirstRow = Match7
                    Case 9
                        LastRow = Match9
                        FirstRow = Match8
                    Case 10
                        LastRow = Match10
                        FirstRow = Match9
                    Case 11
                        LastRow = Match11
                        FirstRow = Match10
                    Case 12
                        LastRow = Match12
                        FirstRow = Match11
                    Case 13
                        LastRow = Match13
                        FirstRow = Match12
                    Case 14
                        LastRow = Match14
                        FirstRow = Match13
                    Case 15
                        LastRow = Match15
                        FirstRow = Match14
                    Case 16
                        LastRow = Match16
                        FirstRow = Match15
                    Case 17
                        LastRow = Match17
                        FirstRow = Match16
                    Case Else
                        LastRow = 0
                        FirstRow = 1
                End Select
                ' Within the chosen range, count(24) marks a full match, count(25) a match of the
                ' first four and count(26) a match of the last three against the Digit arrays.
                ' count(27) compares positions 1, 2, 4 and 5 with the WB arrays at the same row
                ' numbers.
                For x = FirstRow To LastRow
                    If $"{Val(str(1))}{Val(str(2))}{Val(str(3))}{Val(str(4))}{Val(str(5))}" = $"{Val(WB1Digit(x))}{Val(WB2Digit(x))}{Val(WB3Digit(x))}{Val(WB4Digit(x))}{Val(WB5Digit(x))}" Then count(24) = 1
                    If $"{Val(str(1))}{Val(str(2))}{Val(str(3))}{Val(str(4))}" = $"{Val(WB1Digit(x))}{Val(WB2Digit(x))}{Val(WB3Digit(x))}{Val(WB4Digit(x))}" Then count(25) = 1
                    If $"{Val(str(3))}{Val(str(4))}{Val(str(5))}" = $"{Val(WB3Digit(x))}{Val(WB4Digit(x))}{Val(WB5Digit(x))}" Then count(26) = 1
                    If $"{Val(str(1))}{Val(str(2))}{Val(str(4))}{Val(str(5))}" = $"{Val(WB1(x))}{Val(WB2(x))}{Val(WB4(x))}{Val(WB5(x))}" Then count(27) = 1
                Next

                For x = 1 To 15
                    ' count(28) flags a candidate whose first two numbers repeat those of any of
                    ' rows 1 to 15.
                    If $"{Val(str(1))}{Val(str(2))}" = $"{Val(WB1(x))}{Val(WB2(x))}" Then count(28) = 1

                Next


                ' Each flag is True when its check passes: count(1) at most 2, count(23) at most
                ' 7, and every other count at 0. iCount then totals the True flags, so the score
                ' runs from 0 to 28.
                Save1(1) = count(1) <= 2
                Save1(2) = count(2) = 0
                Save1(3) = count(3) = 0
                Save1(4) = count(4) = 0
                Save1(5) = count(5) = 0
                Save1(6) = count(6) = 0
                Save1(7) = count(7) = 0
                Save1(8) = count(8) = 0
                Save1(9) = count(9) = 0
                Save1(10) = count(10) = 0
                Save1(11) = count(11) = 0
                Save1(12) = count(12) = 0
                Save1(13) = count(13) = 0
                Save1(14) = count(14) = 0
                Save1(15) = count(15) = 0
                Save1(16) = count(16) = 0
                Save1(17) = count(17) = 0
                Save1(18) = count(18) = 0
                Save1(19) = count(19) = 0
                Save1(20) = count(20) = 0
                Save1(21) = count(21) = 0
                Save1(22) = count(22) = 0
                Save1(23) = count(23) <= 7
                Save1(24) = count(24) = 0
                Save1(25) = count(25) = 0
                Save1(26) = count(26) = 0
                Save1(27) = count(27) = 0
                Save1(28) = count(28) = 0

                For x = 1 To 28
                    If Save1(x) = True Then iCount = iCount + 1

                Next
                ' With CA checked, each candidate appends one line holding just its score.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim bAnsFile As String = My.Application.Info.DirectoryPath & "/Database/Answers/Filter" & Fnumber & ".txt"

                    Dim bAnsfileWriter As New StreamWriter(bAnsFile, True)

                    bAnsfileWriter.Write(CStr(iCount) & " " & vbCrLf)
                    bAnsfileWriter.Close()
                End If

                ' The For loop has just ended, so x is 29 here, and that is the value FilterN(29)
                ' receives.
                FilterN(Fnumber) = x

                If Test_Mode Then
                    For x = 1 To 28
                        ' Each failing flag adds a line with the score and the flag number, so a
                        ' score of 25 with flags 9 and 23 failing writes "25 9" and "25 23".
                        If Save1(x) = False Then
                            Dim FileLocation As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter" & Fnumber & ".txt"
                            Dim fileWriter As New StreamWriter(FileLocation, True)
                            fileWriter.Write(CStr(iCount) & " " & x & vbCrLf)
                            fileWriter.Close()
                        End If
                    Next
                    ' The test log then gets one line per candidate: the score followed by the
                    ' first five fields.
                    Dim TesTFileLocation As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter" & Fnumber & ".txt"
                    Dim TestFileWriter As New StreamWriter(TesTFileLocation, True)
                    TestFileWriter.Write(CStr(iCount) & "   " & str(1) & " " & str(2) & " " & str(3) & " " & str(4) & " " & str(5) & vbCrLf)

                    TestFileWriter.Close()
                    My.Application.DoEvents()
                End If


                If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    ' Within the Smart List branch the choice rests on AutoSetA. When it is False
                    ' the score is shown in a message box; otherwise it is stored in SATM(29) and
                    ' ASAF is set.
                    If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                        MsgBox(iCount)
                    Else
                        SATM(Fnumber) = iCount
                        ASAF = True
                    End If

                    y = 0
                    ' The name is the first free one of SAP1 to SAP1000. With SAP1 to SAP3 present
                    ' it picks SAP4.txt. With SAP1 and SAP5 present it picks SAP2.txt. With none it
                    ' picks SAP1.txt.
                    For x = 1 To 1000
                        Dim SFC As String = Dir(String.Format("{0}/Database/Answers/SAP{1}.txt", My.Application.Info.DirectoryPath, x))
                        If Len(SFC) = 0 Then SFCn = String.Format("SAP{0}.txt", x) : Exit For
                        If Len(SFC) > 0 Then
                            y += 1
                            SFCn = String.Format("SAP{0}.txt", y)
                        End If

                    Next
                    ' Each of the 29 SATM entries is padded to three characters: 0 becomes "000",
                    ' 7 becomes "007" and 15 becomes "015", while longer values pass unchanged.
                    ' Each entry is appended, with the form's current drawing labels, to SAP.txt
                    ' and to the chosen SAPn file, so every candidate adds 29 lines to each file.
                    For x = 1 To 29
                        If Val(SATM(x)) = 0 Then SATM(x) = "000"

                        If Len(SATM(x)) = 1 Then SATM(x) = "00" & SATM(x)
                        If Len(SATM(x)) = 2 Then SATM(x) = "0" & SATM(x)

                        Dim myFile As String = My.Application.Info.DirectoryPath & "/Database/Answers/SAP.txt"

                        Dim fileWriter1 As New StreamWriter(myFile, True)
                        fileWriter1.Write(SATM(x) & " " & frmSYDEDEX.lblWb1.Text & " " & frmSYDEDEX.lblWb2.Text & " " & frmSYDEDEX.lblWb3.Text & " " & frmSYDEDEX.lblWb4.Text & " " & frmSYDEDEX.lblWb5.Text & " " & frmSYDEDEX.lblPb.Text & " " & frmSYDEDEX.lblDd.Text & " " & frmSYDEDEX.Label11.Text & vbCrLf)
                        fileWriter1.Close()

                        myFile = My.Application.Info.DirectoryPath & "/Database/Answers/" & SFCn

                        fileWriter1 = New StreamWriter(myFile, True)
                        fileWriter1.Write(SATM(x) & " " & frmSYDEDEX.lblWb1.Text & " " & frmSYDEDEX.lblWb2.Text & " " & frmSYDEDEX.lblWb3.Text & " " & frmSYDEDEX.lblWb4.Text & " " & frmSYDEDEX.lblWb5.Text & " " & frmSYDEDEX.lblPb.Text & " " & frmSYDEDEX.lblDd.Text & " " & frmSYDEDEX.Label11.Text & vbCrLf)
                        fileWriter1.Close()
                    Next

                End If

                ' The two SetAnswers boxes give an inclusive range: with bounds 20 and 26, scores
                ' 20 and 26 are kept and 19 is rejected. Non-numeric text in either box makes CInt
                ' throw.
                If iCount >= CInt(SetAnswers.sAF29.Text) AndAlso iCount <= CInt(SetAnswers.sAF29b.Text) Then

                    Next_File = True

                    frmSYDEDEX.lblMatch.Text = "Match"

                    ResultsSave += 1
                    SaveResults(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", str(1), str(2), str(3), str(4), str(5), str(6))

                    With frmSYDEDEX
                        .Ft += 1
                        .lblFT.Text = .Ft

                    End With
                Else
                    ' Each reject lowers lblDT by one from its starting value of FileLength, so
                    ' after the loop it holds the kept count: 1000 input lines with 40 rejected
                    ' leave 960.
                    Fnm += 1

                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        .lblDT.Text = CInt(.lblDT.Text) - 1

                    End With
                End If

                ' count(1) and count(23) accumulate with +=, and the other flags are only ever set
                ' to 1, so all 28 must be cleared before the next candidate or its results would
                ' carry over.
                For x = 1 To 28
                    Save1(x) = False
                    count(x) = 0
                Next

                iCount = 0
                Skip_Total_TM = 0
                ' SavePlace is shared and not reset at the start, so the every-tenth-line display
                ' cadence continues from wherever the previous stage left it.
                SavePlace += 1

                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = ArrayCount

                End With

                ' On every tenth candidate, the current line and the remaining time are shown
                ' instead of on every line.
                If SavePlace >= 10 Then
                    With frmSYDEDEX
                        .lblB1.Text = str(1)
                        .lblB2.Text = str(2)
                        .lblB3.Text = str(3)
                        .lblB4.Text = str(4)
                        .lblB5.Text = str(5)
                        .lblB6.Text = str(6)

                    End With
                    SavePlace = 0

                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If

                My.Application.DoEvents()
            Loop
        End Using
        ' Results are written only when neither Smart List nor TM is checked. The writer appends
        ' to mdlPublic.Path plus the output name, writes kept lines in input order and clears each
        ' slot after writing it.
        If Not frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            If Not frmSYDEDEX.chkBoxTM.CheckState = CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
                frmSYDEDEX.Label5.Text = "Saving Results..."
                Dim SaveFilterFile As New StreamWriter(mdlPublic.Path & FilterFileSave, True)
                For x = 1 To ResultsSave
                    SaveFilterFile.WriteLine(SaveResults(x))
                    With frmSYDEDEX.PBarMain
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = x

                    End With
                    SaveResults(x) = Nothing
                    My.Application.DoEvents()
                Next
                SaveFilterFile.Close()
            End If
        End If

        ' A stage that keeps no line leaves the next stage on this same input, so lblDT, counted
        ' down to 0, is put back to the input's count.
        If Next_File = True Then
            ' Advancing FilterNumber makes the next stage read this stage's output file and take
            ' its length from lblDT.
            FilterNumber += 1
        Else
            frmSYDEDEX.lblDT.Text = FileLength
        End If

        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        ' Erase releases the local arrays before the chained call below, which runs before this
        ' constructor returns.
        Erase Combo
        Erase SaveResults
        Erase cRowDigit
        Erase WB1Digit
        Erase WB2Digit
        Erase WB3Digit
        Erase WB4Digit
        Erase WB5Digit
        Erase WB1
        Erase WB2
        Erase WB3
        Erase WB4
        Erase WB5
        Erase num
        Erase count

        My.Application.DoEvents()

        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
        End With


        ' The next step starts from inside this constructor, so its work runs nested within this
        ' call.
        frmSYDEDEX.CmdStartm_Click_1(Nothing, EventArgs.Empty)

    End Sub

End Class
End Namespace
