' Runs one stage of a chain of text-file filters over lines of six two-digit numbers. Each line is
' kept or dropped depending on whether the colour-group pattern of its first five numbers appears
' in Database/Patterns.txt. All the work happens in the Filter01 constructor: it picks the input
' file from the stage number, loads the pattern list, reads the input line by line, and buffers
' kept lines before writing them to lotto_filter{n}.txt. State is shared through module-level
' variables and the frmSYDEDEX and SetAnswers forms, notably FilterNumber, which advances only
' when a line was kept, and lblDT, which carries the surviving line count to the next stage.
Imports System.IO

Namespace Filters
''' <summary>
''' The class has no members beyond the constructor, so creating an instance runs a whole filter
''' stage, pumping messages with Application.DoEvents so frmSYDEDEX can repaint while it works.
''' </summary>
Public Class Filter01

#Region "Pattern"

    ''' <summary>
    ''' Inputs come from shared state: FilterNumber picks the file names, lblDT on frmSYDEDEX holds
    ''' the previous stage's line count, and sAF1 and sAF1b on SetAnswers give the range of counts
    ''' to keep.
    ''' </summary>
    Public Sub New()

        '*****************************
        'Must be before Function - Used For Next File Number
        '*****************************
        FilterFile = GetFilterFile.GetFilterFileName(FilterFile)
        ' With chkBoxCA checked the chain restarts: stage 1 reads lotto_filter30.txt instead of
        ' the file GetFilterFileName chose, and its output becomes lotto_filter1.txt.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then FilterFile = "lotto_filter30.txt" : FilterNumber = 1
        '***********************************
        Dim PtnFound As Integer = 0 '   Pattern Found Flag
        Dim PtnNum As Integer '         Pattern Number Found

        ' Seven slot arrays, one per colour, are reused for every input line; index y marks which
        ' of the ten numbers in a colour group was seen, and all are cleared after each line.
        Dim FiltersRed(15) As String 'Pattern Array
        Dim FiltersYellow(15) As String 'Pattern Array
        Dim FiltersBlue(15) As String 'Pattern Array
        Dim FiltersBrown(15) As String 'Pattern Array
        Dim FiltersGrey(15) As String 'Pattern Array
        Dim FiltersPurple(15) As String 'Pattern Array
        Dim FiltersGreen(15) As String 'Pattern Array

        '********************************************************
        'Set Filter Counters to One
        '******************************
        TestModeiCount = 1
        TestModeiCount_T = 1
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0

        '***********************************
        'Get File Length for Progress Bar
        '***********************************

        SALoad = True

        ' Stage 1 counts its input with DbCount, which leaves the total in CountTotal; that count
        ' sizes the line buffers and the progress bar and is shown in lblDT so later stages can
        ' reuse it.
        If FilterNumber <= 1 Then

            frmSYDEDEX.Label5.Text = "Loading Database..."
            ' Pumps messages so the new label text is painted before the count starts.
            Application.DoEvents()
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength

        End If

        ' Later stages read the previous stage's output, for example FilterNumber 3 reads
        ' lotto_filter2.txt, and take their line count from lblDT, which the previous stage
        ' lowered by one for each line it dropped.
        If FilterNumber > 1 Then
            FilterFile = String.Format("lotto_filter{0}.txt", FilterNumber - 1)
            FileLength = CLng(frmSYDEDEX.lblDT.Text)
        End If

        ' A value below 1 counts the input as stage 1 does, and FilterFile stays as
        ' GetFilterFileName returned it.
        If FilterNumber < 1 Then FilterNumber = 1

        ' Set True by the first kept line; at the end it decides whether FilterNumber moves on to
        ' the next stage.
        Next_File = False

        ' The output name follows the stage, so stage 2 writes lotto_filter2.txt; an old copy
        ' under Database/Filters is deleted here because the result writer below opens its file in
        ' append mode.
        FilterFileSave = String.Format("lotto_filter{0}.txt", FilterNumber)

        FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)
        If File.Exists(FileDel) Then File.Delete(FileDel)

        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Filter1.txt"
            If File.Exists(FileDel) Then File.Delete(FileDel)
        End If

        frmSYDEDEX.lblFilterName.Text = "(Pattern Match)"
        frmSYDEDEX.Label5.Text = "Calculating Previous Values..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"

        Application.DoEvents()
        '************************************************
        Dim result(FileLength) As String '                         Rolodex Wheel Numbers
        Dim result2(FileLength) As String '                        After Filter Numbers - Kept
        Dim tmp_ptn_file(1000) As String '                         Store Pattern file for extended period
        ' Colour groups: CC1 holds 01-10 (yellow), CC2 11-20 (blue), CC3 21-30 (grey), CC4 31-40
        ' (green), CC5 41-50 (purple), CC6 51-60 (brown) and CC7 61-70 (red), at indexes 1..10. A
        ' number's index inside its group is its last digit, or 10 when it ends in 0.
        Dim CC1(11) As String '                                    Color
        Dim CC2(11) As String '                                    Color
        Dim CC3(11) As String '                                    Color
        Dim CC4(11) As String '                                    Color
        Dim CC5(11) As String '                                    Color
        Dim CC6(11) As String '                                    Color
        Dim CC7(11) As String '                                    Color
        ' B1 keeps the lines of Patterns.txt at indexes 1..count2, each a run of colour names
        ' compared whole against a line's pattern; tmp_ptn_file holds the same lines.
        Dim B1(1000) As String '                                   Loaded Patterns
        Dim FiltersA1(1000) As String '                            Previous Color Array
        Dim FiltersA2(1000) As String '                            Previous Color Array
        Dim FiltersA3(1000) As String '                            Previous Color Array
        Dim FiltersA4(1000) As String '                            Previous Color Array
        Dim FiltersA5(1000) As String '                            Previous Color Array
        Dim FiltersA6(1000) As String '                            Previous Color Array
        Dim FiltersA7(1000) As String '                            Previous Color Array
        ' PrevPatterns(k) receives the colour string built from the k-th block of five entries in
        ' BothLastA, one block for each pattern-file line.
        Dim PrevPatterns(1000) As String '                         Previous Patterns
        Dim patterns As String = String.Empty
        '**************************************************************
        '*** Load Colors ***
        '**************************************************************
        CC1(1) = "01"
        CC1(2) = "02"
        CC1(3) = "03"
        CC1(4) = "04"
        CC1(5) = "05"
        CC1(6) = "06"
        CC1(7) = "07"
        CC1(8) = "08"
        CC1(9) = "09"
        CC1(10) = "10"

        CC2(1) = "11"
        CC2(2) = "12"
        CC2(3) = "13"
        CC2(4) = "14"
        CC2(5) = "15"
        CC2(6) = "16"
        CC2(7) = "17"
        CC2(8) = "18"
        CC2(9) = "19"
        CC2(10) = "20"

        CC3(1) = "21"
        CC3(2) = "22"
        CC3(3) = "23"
        CC3(4) = "24"
        CC3(5) = "25"
        CC3(6) = "26"
        CC3(7) = "27"
        CC3(8) = "28"
        CC3(9) = "29"
        CC3(10) = "30"

        CC4(1) = "31"
        CC4(2) = "32"
        CC4(3) = "33"
        CC4(4) = "34"
        CC4(5) = "35"
        CC4(6) = "36"
        CC4(7) = "37"
        CC4(8) = "38"
        CC4(9) = "39"
        CC4(10) = "40"

        CC5(1) = "41"
        CC5(2) = "42"
        CC5(3) = "43"
        CC5(4) = "44"
        CC5(5) = "45"
        CC5(6) = "46"
        CC5(7) = "47"
        CC5(8) = "48"
        CC5(9) = "49"
        CC5(10) = "50"

        CC6(1) = "51"
        CC6(2) = "52"
        CC6(3) = "53"
        CC6(4) = "54"
        CC6(5) = "55"
        CC6(6) = "56"
        CC6(7) = "57"
        CC6(8) = "58"
        CC6(9) = "59"
        CC6(10) = "60"

        CC7(1) = "61"
        CC7(2) = "62"
        CC7(3) = "63"
        CC7(4) = "64"
        CC7(5) = "65"
        CC7(6) = "66"
        CC7(7) = "67"
        CC7(8) = "68"
        CC7(9) = "69"
        CC7(10) = "70"
        '********************************************************************
        '*** Load pattern file ***
        '********************************************************************

        Dim count2 As Integer = 0

        ' Every line of Patterns.txt is stored from index 1, and count2 ends as the number of
        ' lines; the 1001-slot arrays give room for 1000 of them.
        Using reader As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/Patterns.txt")
            While reader.Peek >= 0

                count2 = count2 + 1

                tmp_ptn_file(count2) = reader.ReadLine
                B1(count2) = tmp_ptn_file(count2)
            End While
        End Using
        '************************************************************************
        '*** Load Color Array ***
        '************************************************************************
        Dim cnt2 As Integer
        Dim cnt As Integer
        Dim cnt3 As Integer
        ' cnt3..cnt is a five-entry window over BothLastA that starts at 1..5 and moves by five
        ' each pass; cnt2 numbers the pass, and savecnt, the pattern-line count, sets how many
        ' passes run.
        Dim savecnt As Integer
        cnt2 = 1 '                 Pattern Line Counter
        cnt3 = 1 '                 Pattern Number Counter
        cnt = 5 '                  History/Pattern File Line Counter
        savecnt = count2 '         Number of Patterns In Pattern File
        '*****************************************************************
        Do

            ' Slots are cleared on each pass so colours from the previous window do not carry into
            ' this one; only indexes 1..10 are used.
            For x = 1 To 10
                FiltersA1(x) = String.Empty
                FiltersA2(x) = String.Empty
                FiltersA3(x) = String.Empty
                FiltersA4(x) = String.Empty
                FiltersA5(x) = String.Empty
                FiltersA6(x) = String.Empty
                FiltersA7(x) = String.Empty
            Next
            '********************************************
            For x = cnt3 To cnt
                '*** Color 1***
                For y = 1 To 10
                    ' A window value marks slot y of its colour, so a value repeated inside one
                    ' window marks the same slot only once; Val makes "07" and "7" compare equal.
                    If Val(mdlPublic.BothLastA(x)) = Val(CC1(y)) Then
                        FiltersA1(y) = "yellow"
                    End If
                Next
                '*** Color 2***
                For y = 1 To 10
                    If Val(BothLastA(x)) = Val(CC2(y)) Then
                        FiltersA2(y) = "blue"
                    End If
                Next
                '*** Color 3***
                For y = 1 To 10
                    If Val(BothLastA(x)) = Val(CC3(y)) Then
                        FiltersA3(y) = "grey"
                    End If
                Next
                '*** Color 4***
                For y = 1 To 10
                    If Val(BothLastA(x)) = Val(CC4(y)) Then
                        FiltersA4(y) = "green"
                    End If
                Next
                '*** Color 5***
                For y = 1 To 10
                    If Val(BothLastA(x)) = Val(CC5(y)) Then
                        FiltersA5(y) = "purple"
                    End If
                Next
                '*** Color 6***
                For y = 1 To 10
                    If Val(BothLastA(x)) = Val(CC6(y)) Then
                        FiltersA6(y) = "brown"
                    End If
                Next
                '*** Color 7***
                For y = 1 To 10
                    If Val(BothLastA(x)) = Val(CC7(y)) Then
                        FiltersA7(y) = "red"
                    End If
                Next
            Next
            ' Concatenation runs in fixed colour order and by slot within a colour, not in window
            ' order. Example: window 3, 15, 17, 42, 68 marks yellow slot 3, blue slots 5 and 7,
            ' purple slot 2 and red slot 8, giving "yellowbluebluepurplered".
            For y = 1 To 10
                If FiltersA1(y) <> String.Empty Then
                    PrevPatterns(cnt2) += FiltersA1(y)
                End If
            Next
            For y = 1 To 10
                If FiltersA2(y) <> String.Empty Then
                    PrevPatterns(cnt2) += FiltersA2(y)
                End If
            Next
            For y = 1 To 10
                If FiltersA3(y) <> String.Empty Then
                    PrevPatterns(cnt2) += FiltersA3(y)
                End If
            Next
            For y = 1 To 10
                If FiltersA4(y) <> String.Empty Then
                    PrevPatterns(cnt2) += FiltersA4(y)
                End If
            Next
            For y = 1 To 10
                If FiltersA5(y) <> String.Empty Then
                    PrevPatterns(cnt2) += FiltersA5(y)
                End If
            Next
            For y = 1 To 10
                If FiltersA6(y) <> String.Empty Then
                    PrevPatterns(cnt2) += FiltersA6(y)
                End If
            Next
            For y = 1 To 10
                If FiltersA7(y) <> String.Empty Then
                    PrevPatterns(cnt2) += FiltersA7(y)
                End If
            Next
            '*****************************************************************
            frmSYDEDEX.Label5.Text = "Calculating Previous Values (" & cnt2 & " of " & savecnt & ") ..."
            Application.DoEvents()
            '*****************************************************************
            If cnt2 >= savecnt Then Exit Do
            If cnt2 >= savecnt Then Exit Do
            cnt3 = cnt3 + 5
            cnt = cnt + 5
            cnt2 = cnt2 + 1
        Loop
        Application.DoEvents()
        frmSYDEDEX.Label5.Text = "Running Filter..."
        i = 0

        ' Main pass: each input line is parsed, turned into a colour string, looked up in B1, and
        ' kept or dropped; i counts the lines read and drives the progress bar.
        Using reader As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
            While reader.Peek >= 0
                ' In test mode each line also runs Last15WithSingles and its second pass on fresh
                ' objects, and bumps both test counters.
                If Test_Mode = True Then
                    TestModeiCount = TestModeiCount + 1
                    TestModeiCount_T = TestModeiCount_T + 1
                    Dim obj As Last15 = New Last15()
                    obj.Last15WithSingles()
                    Dim obj2nd As Last15SecondPass = New Last15SecondPass()
                    obj2nd.Last15WithSingles_Second_Pass()
                End If

                i = i + 1
                result(i) = reader.ReadLine

                Dim FilterB(7) As String

                ' Fields are read at fixed columns 1, 4, 7, 10, 13 and 16, so a line must hold six
                ' two-digit numbers separated by single characters, like "03 15 17 42 68 70"; Mid
                ' returns shorter or empty text for a short line.
                FilterB(6) = Mid(result(i), 16, 2)
                FilterB(5) = Mid(result(i), 13, 2)
                FilterB(4) = Mid(result(i), 10, 2)
                FilterB(3) = Mid(result(i), 7, 2)
                FilterB(2) = Mid(result(i), 4, 2)
                FilterB(1) = Mid(result(i), 1, 2)

                Dim FilterTens(7) As String
                ' FilterTens and FilterUnits split each field into its first and second character.
                FilterTens(1) = Mid(FilterB(1), 1, 1)
                FilterTens(2) = Mid(FilterB(2), 1, 1)
                FilterTens(3) = Mid(FilterB(3), 1, 1)
                FilterTens(4) = Mid(FilterB(4), 1, 1)
                FilterTens(5) = Mid(FilterB(5), 1, 1)
                FilterTens(6) = Mid(FilterB(6), 1, 1)

                Dim FilterUnits(7) As String
                FilterUnits(1) = Mid(FilterB(1), 2, 1)
                FilterUnits(2) = Mid(FilterB(2), 2, 1)
                FilterUnits(3) = Mid(FilterB(3), 2, 1)
                FilterUnits(4) = Mid(FilterB(4), 2, 1)
                FilterUnits(5) = Mid(FilterB(5), 2, 1)
                FilterUnits(6) = Mid(FilterB(6), 2, 1)
                '********************************************************************
                '*** Match Colors ***
                For x = 1 To 5
                    ' Only the first five fields are coloured; the sixth is kept in the output but
                    ' plays no part in the match. Colour names are appended in field order, so "03
                    ' 15 17 42 68 70" gives "yellowbluebluepurplered", and a field outside 1-70 or
                    ' not numeric adds nothing.
                    For y = 1 To 10
                        If Val(FilterB(x)) = Val(CC1(y)) Then
                            FiltersYellow(y) = "yellow"
                            patterns += FiltersYellow(y)
                        End If
                        If Val(FilterB(x)) = Val(CC2(y)) Then
                            FiltersBlue(y) = "blue"
                            patterns += FiltersBlue(y)
                        End If
                        If Val(FilterB(x)) = Val(CC3(y)) Then
                            FiltersGrey(y) = "grey"
                            patterns += FiltersGrey(y)
                        End If
                        If Val(FilterB(x)) = Val(CC4(y)) Then
                            FiltersGreen(y) = "green"
                            patterns += FiltersGreen(y)
                        End If
                        If Val(FilterB(x)) = Val(CC5(y)) Then
                            FiltersPurple(y) = "purple"
                            patterns += FiltersPurple(y)
                        End If
                        If Val(FilterB(x)) = Val(CC6(y)) Then
                            FiltersBrown(y) = "brown"
                            patterns += FiltersBrown(y)
                        End If
                        If Val(FilterB(x)) = Val(CC7(y)) Then
                            FiltersRed(y) = "red"
                            patterns += FiltersRed(y)
                        End If
                    Next
                Next

                ' The lookup compares the whole string against each loaded pattern in order; the
                ' first hit stops the search and leaves its index in PtnNum.
                For x = 1 To count2

                    If B1(x) = patterns Then '                                 Is pattern loaded
                        PtnFound = 1
                        PtnNum = x
                        Exit For
                    End If

                Next
                ' Save1(1) mirrors the hit, and Skip_Total gains one for it; Skip_Total is reset
                ' to 0 after each line, so a line adds at most one to it.
                Save1(1) = If(PtnFound = 1, True, False)
                If Save1(1) Then Skip_Total = Skip_Total + 1

                '********************************************************************
                If Test_Mode = True Then
                    Dim TestModeFile As String = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Filter1.txt"
                    Dim file As New System.IO.StreamWriter(TestModeFile, True)
                    ' One line per combination is appended; the log is cleared when the run starts.
                    file.Write(Skip_Total & "   " & FilterB(1) & " " & FilterB(2) & " " & FilterB(3) & " " & FilterB(4) & " " & FilterB(5) & vbCrLf)
                    file.Close()
                    Application.DoEvents()
                End If
                '********************************************************************
                '*** Set Match/No-Match ***
                '********************************************************************
                If AutoSetA = False Then
                    ' Unless auto-set is on, a checked chkBoxSL shows each line's count in a
                    ' message box, pausing the run once per line; otherwise the count goes to
                    ' SATM(1) and ASAF is raised.
                    If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then

                        MsgBox(Skip_Total)

                    Else

                        SATM(1) = Skip_Total
                        ASAF = True

                    End If
                Else
                    SATM(1) = Skip_Total
                    ASAF = True
                End If
                '********************************************************************

                If Skip_Total >= CInt(SetAnswers.sAF1.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF1b.Text) Then

                    ' A line survives when its count lies within the inclusive range typed into
                    ' sAF1 and sAF1b. Example: 1 to 1 keeps only lines whose pattern is in
                    ' Patterns.txt, 0 to 0 keeps only those whose pattern is not, and 0 to 1 keeps
                    ' every line.
                    Next_File = True

                    frmSYDEDEX.lblMatch.Text = "Match" '                     Set Label Match / No-Match
                    ResultsSave = ResultsSave + 1 '                        Total Number Filter Matches
                    ' Kept lines are rebuilt from the six fields joined by single spaces, so any
                    ' other separator in the input becomes a space in the output.
                    result2(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", FilterB(1), FilterB(2), FilterB(3), FilterB(4), FilterB(5), FilterB(6))
                    With frmSYDEDEX
                        .Ft += 1
                        .lblFT.Text = CStr(.Ft) '                          Results Saved To File
                    End With
                Else
                    Fnm += 1 '                                             Total - Filter Fail No-Matches
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match" '                      Set Label Match / No-Match
                        .lblFNM.Text = CStr(Fnm) '                         Total number failed filter
                        ' Each dropped line lowers lblDT by one, so after the pass it holds the
                        ' starting count minus the drops, which the next stage reads as its line
                        ' count.
                        .lblDT.Text = CStr(Val(.lblDT.Text) - 1) '   Total number numbers for next filter
                    End With
                End If
                '********************************************************************
                '*** Reset for next run ***
                '********************************************************************
                PtnFound = 0
                ' Per-line state is reset here; without it one line's colours or hit would leak
                ' into the next line's pattern and count.
                patterns = String.Empty
                For x = 1 To 10
                    FiltersYellow(x) = String.Empty
                    FiltersBlue(x) = String.Empty
                    FiltersGrey(x) = String.Empty
                    FiltersGreen(x) = String.Empty
                    FiltersRed(x) = String.Empty
                    FiltersBrown(x) = String.Empty
                    FiltersPurple(x) = String.Empty
                Next
                Skip_Total = 0
                Save1(1) = False

                With frmSYDEDEX.PBarMain
                    ' The bar runs from 0 to the counted total, with the number of lines read so
                    ' far as its value.
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = i
                End With
                '***********************
                '*** Set first of filter n.n. ball label ***
                '***********************
                SavePlace += 1
                ' Ball labels and the remaining-time text are refreshed only on every 60th line,
                ' and messages are pumped there too, which limits UI work on large inputs.
                If SavePlace >= 60 Then
                    Application.DoEvents()
                    With frmSYDEDEX
                        .lblB1.Text = FilterB(1)
                        .lblB2.Text = FilterB(2)
                        .lblB3.Text = FilterB(3)
                        .lblB4.Text = FilterB(4)
                        .lblB5.Text = FilterB(5)
                        .lblB6.Text = FilterB(6)

                    End With

                    SavePlace = 0

                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)

                End If

            End While
        End Using
        ' Results are written only when neither chkBoxSL nor chkBoxTM is checked; otherwise kept
        ' lines are still counted, but no file is written.
        If (frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked) AndAlso (frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked) Then

            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Saving Results..."

            ' The file under mdlPublic.Path is opened in append mode, and each kept line is
            ' written with its own line ending, in input order.
            Dim file As New System.IO.StreamWriter(String.Format("{0}{1}", mdlPublic.Path, FilterFileSave), True)

            For x = 1 To ResultsSave
                file.WriteLine(result2(x))
                With frmSYDEDEX.PBarMain
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                    ' Each entry is cleared as soon as it is written, releasing the string before
                    ' the array is erased.
                    result2(x) = Nothing
                End With

                Application.DoEvents()
                With frmSYDEDEX.PBarMain
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                End With
            Next
            file.Close()
        End If
        ' A stage that keeps no line leaves the chain on its input, so lblDT, lowered for each
        ' line, is put back to the input's count for the next stage.
        If Next_File = True Then FilterNumber = FilterNumber + 1 Else frmSYDEDEX.lblDT.Text = FileLength
        '******************************
        '*** Cleaning up ***
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        Erase CC1
        Erase CC2
        Erase CC3
        Erase CC4
        Erase CC5
        Erase CC6
        Erase CC7
        Erase B1
        Erase FiltersA1
        Erase FiltersA2
        Erase FiltersA3
        Erase FiltersA4
        Erase FiltersA5
        Erase FiltersA6
        Erase FiltersA7
        Erase PrevPatterns
        Erase FiltersRed
        Erase FiltersYellow
        Erase FiltersBlue
        Erase FiltersBrown
        Erase FiltersGrey
        Erase FiltersPurple
        Erase FiltersGreen

        Erase result
        Erase result2

        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            Application.DoEvents()
            frmSYDEDEX.picWait.Visible = False
            ' Calls the form's start-button handler directly with no sender, handing control back
            ' to frmSYDEDEX once this stage ends.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With
        ' FileClose with no arguments closes every file opened through the Visual Basic FileOpen
        ' function; the readers and writers in this stage are closed on their own.
        FileClose()
    End Sub

#End Region

End Class
End Namespace
