' Runs one stage of a chain of filters over lines that each hold six two-digit numbers. It picks
' an input file and a line count, then reads each line and splits the first five numbers into tens
' and units digits. It sets flags in FX by comparing those digits and numbers against the shared
' arrays FirstLastA, SecondLastA and BothLastA. The flags become pass or fail entries in Save1,
' which are reduced to a single score, Skip_Total, for each line. Lines whose score falls inside
' the range typed into SetAnswers.sAF9 and sAF9b are collected and then appended to this stage's
' output file. Counts pass between stages through frmSYDEDEX.lblDT, and the constructor ends by
' calling the form's start handler.
Imports System.IO

Namespace Filters
Public Class Filter09
Sub New()
    ' The file name returned here is used only when neither checkbox below is ticked. If both are
    ' ticked, the chkBoxCA block runs last and wins, giving lotto_filter30.txt with FilterNumber
    ' 1.
    FilterFile = GetFilterFile.GetFilterFileName(FilterFile)

    If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
        FilterFile = "Smart_List_Test.txt"
        FilterNumber = 1
    End If

    If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
        FilterFile = "lotto_filter30.txt"
        FilterNumber = 1
    End If


    ' A first stage (FilterNumber 1 or less) counts the lines of its input with DbCount and takes
    ' the total from CountTotal. It also writes that total to lblDT, where later stages read it
    ' back.
    If FilterNumber <= 1 Then
        frmSYDEDEX.Label5.Text = "Loading Database..."
        Application.DoEvents()
        DbCount(FilterFile)
        FileLength = CountTotal
        frmSYDEDEX.lblDT.Text = FileLength
    End If


    ' A later stage reads the file written by the stage before it. For example, FilterNumber 4
    ' reads lotto_filter3.txt and saves to lotto_filter4.txt. Its line count comes from lblDT, so
    ' a non-numeric label text fails this conversion.
    If FilterNumber > 1 Then
        FilterFile = ("lotto_filter" & FilterNumber - 1 & ".txt")
        FileLength = frmSYDEDEX.lblDT.Text
    End If

    ' The clamp runs after the input file has been chosen. A negative number has therefore already
    ' taken the first-stage branch, and it only affects the output name, which becomes
    ' lotto_filter0.txt.
    If FilterNumber < 0 Then
        FilterNumber = 0
    End If

    Application.DoEvents()

    ' Shared state that the loop and the end of the constructor depend on. Next_File stays False
    ' unless some line falls inside the answer range.
    Next_File = False
    Skip_Total = 0
    SALoad = True


    'Answer Set
    FilterFileSave = ("lotto_filter" & FilterNumber & ".txt")

    'Delete Old File Before Saving New Results
    FileDel = ((My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFileSave))

    ' The previous output of this stage is removed because the save at the end appends. This step
    ' is skipped when chkBoxSL is ticked or when Test_Mode is on.
    If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
        If Test_Mode = False Then
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If
    End If

    ' The test logs below are opened in append mode once per line. Deleting them here makes each
    ' run start with empty logs.
    If Test_Mode = True Then
        FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter9.txt"
        If File.Exists(FileDel) Then
            File.Delete(FileDel)
        End If
    End If

    If Test_Mode = True Then
        FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter9.txt"
        If File.Exists(FileDel) Then
            File.Delete(FileDel)
        End If
    End If


    ' The answer file also gets one appended line per combination, so it is cleared before the
    ' loop starts.
    If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
        FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter9.txt"
        If File.Exists(FileDel) Then
            File.Delete(FileDel)
        End If
    End If


    ' One flag for each check, used at indices 1 to 129. Flags are only ever set to 1 inside the
    ' loop, which is why they are reset to 0 after every line.
    Dim FX(130) As Integer

    Dim line2 As Integer = 0

    frmSYDEDEX.lblFilterName.Text = "(Single Number)"
    frmSYDEDEX.Label5.Text = "Running Filter..."
    frmSYDEDEX.Label7.Text = "Calculating Combinations:"
    ' Both counters start at 1 and grow by one per line in test mode, so after n lines each holds
    ' n + 1.
    TestModeiCount = 1
    TestModeiCount_T = 1
    Start_Total = 0

    ' Lines are stored from index 1, so the source file must hold no more than FileLength lines or
    ' the Lines assignment throws. The progress bar Value would also exceed its Maximum.
    Dim ResultsSplit(FileLength) As String
    Dim Lines(FileLength) As String


    ' Line numbers start at 1, matching the indexing of Lines and the progress bar Value.
    Dim line As Integer = 0

    If Test_Mode = True Then
        ' This override happens after FileLength was taken from the file chosen above. The array
        ' bounds and the progress maximum therefore come from that other file's count.
        FilterFile = "Smart_List--(Test).txt"
    End If

    Using f As StreamReader = New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
        ' Peek returns -1 at end of stream, so ReadLine below is never called past the last line.
        Do While (f.Peek() >= 0)

            If Test_Mode = True Then
                TestModeiCount = TestModeiCount + 1
                TestModeiCount_T = TestModeiCount_T + 1

                ' In test mode these two passes run for every line, before that line is parsed.
                Dim Last15 As New Last15
                Last15.Last15WithSingles()

                Dim Last15_SP As New Last15SecondPass
                Last15_SP.Last15WithSingles_Second_Pass()

            End If

            line = line + 1

            Lines(line) = f.ReadLine()


            Dim Ball(7) As String
            ' Fixed columns, three characters apart. For example, "05 12 23 34 45 07" gives
            ' Ball(1) = "05" through Ball(6) = "07". A shorter line leaves trailing balls empty,
            ' and Val turns an empty string into 0.
            Ball(6) = Mid(Lines(line), 16, 2)
            Ball(5) = Mid(Lines(line), 13, 2)
            Ball(4) = Mid(Lines(line), 10, 2)
            Ball(3) = Mid(Lines(line), 7, 2)
            Ball(2) = Mid(Lines(line), 4, 2)
            Ball(1) = Mid(Lines(line), 1, 2)

            ' The tens and units digits of each main ball, e.g. "35" gives "3" and "5". The bonus ball
            ' is not split.
            Dim Tens(7) As String
            Tens(1) = Mid(Ball(1), 1, 1)
            Tens(2) = Mid(Ball(2), 1, 1)
            Tens(3) = Mid(Ball(3), 1, 1)
            Tens(4) = Mid(Ball(4), 1, 1)
            Tens(5) = Mid(Ball(5), 1, 1)

            Dim Units(7) As String
            Units(1) = Mid(Ball(1), 2, 1)
            Units(2) = Mid(Ball(2), 2, 1)
            Units(3) = Mid(Ball(3), 2, 1)
            Units(4) = Mid(Ball(4), 2, 1)
            Units(5) = Mid(Ball(5), 2, 1)

            ' Each check compares one digit against position x of the shared arrays. A flag is set
            ' when any of the five positions matches, and a later match cannot clear it.
            For x = 1 To 5

                If Val(SecondLastA(x)) = Val(Tens(x)) Then FX(1) = 1
                ' The absolute value means a tens digit of 0 also matches SecondLastA = 1. For
                ' example, tens 0 gives Abs(0 - 1) = 1, so FX(1) can be set two ways.
                If Val(SecondLastA(x)) = Math.Abs(Val(Tens(x)) - 1) Then FX(1) = 1
                If Val(SecondLastA(x)) = Math.Abs(Val(Tens(x)) + 1) Then FX(2) = 1

                If Val(SecondLastA(x)) = Val(Units(x)) Then FX(3) = 1


                ' Units digits of balls 1 to 3, and their values plus one, are tested against both
                ' arrays. Each ball and array pair has its own flag index.
                If Val(Units(1)) = Val(FirstLastA(x)) Then FX(4) = 1
                If Val(Units(1)) = Val(SecondLastA(x)) Then FX(5) = 1
                If Val(Units(2)) = Val(FirstLastA(x)) Then FX(6) = 1
                If Val(Units(2)) = Val(SecondLastA(x)) Then FX(7) = 1
                If Val(Units(3)) = Val(FirstLastA(x)) Then FX(8) = 1
                If Val(Units(3)) = Val(SecondLastA(x)) Then FX(9) = 1
                If Math.Abs(Val(Units(1)) + 1) = Val(FirstLastA(x)) Then FX(10) = 1
                If Math.Abs(Val(Units(1)) + 1) = Val(SecondLastA(x)) Then FX(11) = 1
                If Math.Abs(Val(Units(2)) + 1) = Val(FirstLastA(x)) Then FX(12) = 1
                If Math.Abs(Val(Units(2)) + 1) = Val(SecondLastA(x)) Then FX(13) = 1
                If Math.Abs(Val(Units(3)) + 1) = Val(FirstLastA(x)) Then FX(14) = 1
                If Math.Abs(Val(Units(3)) + 1) = Val(SecondLastA(x)) Then FX(15) = 1

                ' Matches when the units digit of ball 1 is three more than FirstLastA(x). For
                ' example, FirstLastA(x) = 2 needs a units digit of 5.
                If Val(Units(1)) = Math.Abs(Val(FirstLastA(x)) + 3) Then FX(16) = 1

                If Val(Units(4)) = Val(FirstLastA(x)) Then FX(17) = 1
                If Val(Units(4)) = Val(SecondLastA(x)) Then FX(18) = 1
                If Val(Units(5)) = Val(FirstLastA(x)) Then FX(19) = 1
                If Val(Units(5)) = Val(SecondLastA(x)) Then FX(20) = 1
                If Val(Tens(4)) = Val(FirstLastA(x)) Then FX(21) = 1
                If Val(Tens(4)) = Val(SecondLastA(x)) Then FX(22) = 1
                If Val(Tens(5)) = Val(FirstLastA(x)) Then FX(23) = 1
                If Val(Tens(5)) = Val(SecondLastA(x)) Then FX(24) = 1
                If Math.Abs(Val(Units(4)) + 1) = Val(FirstLastA(x)) Then FX(25) = 1
                If Math.Abs(Val(Units(4)) + 1) = Val(SecondLastA(x)) Then FX(26) = 1
                If Math.Abs(Val(Units(5)) + 1) = Val(FirstLastA(x)) Then FX(27) = 1
                If Math.Abs(Val(Units(5)) + 1) = Val(SecondLastA(x)) Then FX(28) = 1
                If Math.Abs(Val(Tens(4)) + 1) = Val(FirstLastA(x)) Then FX(29) = 1
                If Math.Abs(Val(Tens(4)) + 1) = Val(SecondLastA(x)) Then FX(30) = 1
                If Math.Abs(Val(Tens(5)) + 1) = Val(FirstLastA(x)) Then FX(31) = 1
                If Math.Abs(Val(Tens(5)) + 1) = Val(SecondLastA(x)) Then FX(32) = 1


            Next

            ' Solving t + 7 = 10t + u for digits t and u leaves only t = 0 and u = 7, so this flag
            ' is set only when Ball(2) is 07.
            If Math.Abs(Val(Tens(2))) + 7 = Val(Ball(2)) Then FX(33) = 1

            Dim BH1 As Integer
            Dim BH2 As Integer
            Dim BH3 As Integer
            Dim BH4 As Integer
            Dim BH5 As Integer
            BH1 = (Val(Units(1)))
            BH2 = (Val(Units(2)))
            BH3 = (Val(Units(3)))
            BH4 = (Val(Units(4)))
            BH5 = (Val(Units(5)))

            ' Sets FX(47) when BothLastA(2) plus 10 equals the first or the fifth ball.
            Dim Pass10 As Double = (Val(BothLastA(2)) + 10)
            If Pass10 = Val(Ball(1)) Or Pass10 = Val(Ball(5)) Then FX(47) = 1
            Dim BL1 As Integer = (Val(Units(1)) + Val(Units(2)) + Val(Units(3)) + Val(Units(4)) + Val(Units(5)))
            Dim BR1 As Integer = (Val(Tens(1)) + Val(Tens(2)) + Val(Tens(3)) + Val(Tens(4)) + Val(Tens(5)))
            Dim BR2 As Integer = (Val(Tens(1)) + Val(Tens(2)))
            Dim BR3 As Integer = (Val(Tens(4)) + Val(Tens(5)))
            Dim BL2 As Integer = (Val(Tens(1)) + Val(Tens(2)))
            Dim BL3 As Integer = (Val(Tens(2)) + Val(Tens(3)))
            Dim BL4 As Integer = (Val(Tens(3)) + Val(Tens(4)))
            Dim BL5 As Integer = (Val(Tens(4)) + Val(Tens(5)))
            ' With the tens sum of 10 from the example, FX(51) to FX(53) are set when ball 3, 4 or
            ' 5 respectively is 10.
            If Val(Ball(3)) = Val(BR1) Then FX(51) = 1
            If Val(Ball(4)) = Val(BR1) Then FX(52) = 1
            If Val(Ball(5)) = Val(BR1) Then FX(53) = 1


            ' The units sum is compared with balls 1, 4 and 5 only.
            Dim BL5Sum As Double = (Val(BL1))
            If BL5Sum = Val(Ball(1)) Or BL5Sum = Val(Ball(4)) Or BL5Sum = Val(Ball(5)) Then FX(54) = 1

            ' The sum of the first two tens digits is compared with every main ball. The check is
            ' skipped when either tens digit is 0.
            For x = 1 To 5
                If Val(BR2) <> 1 Then
                    If Val(Tens(1)) <> 0 Then
                        If Val(Tens(2)) <> 0 Then
                            If Val(Ball(x)) = Val(BR2) Then FX(55) = 1
                        End If
                    End If
                End If
            Next

            For x = 1 To 5
                If Val(Ball(2)) <> 9 Then
                    ' Concatenation builds a two-digit number from two single digits. For example,
                    ' 3 and 5 give "35", and CInt turns that into 35. This check does not use x,
                    ' so repeating it five times gives the same flag.
                    If CInt(Val(FirstLastA(1)) & Val(SecondLastA(4))) = Val(Ball(2)) Then FX(59) = 1
                End If

                ' line2 takes the value of FirstLastA(1), except that 1 is raised to 2.
                If Val(FirstLastA(1)) = 1 Then
                    line2 = CInt(Val(FirstLastA(1))) + 1
                Else
                    line2 = Val(FirstLastA(1))
                End If


                If Val(Ball(2)) <> 27 Then
                    ' A string comparison, unlike the CInt checks, depends on leading zeros.
                    ' CStr(Val("04")) is "4", so line2 = 0 with a second digit of 4 builds "04"
                    ' and never matches.
                    Dim BH60 As String = line2 & Val(SecondLastA(2))
                    If BH60 = CStr(Val(Ball(1))) Or BH60 = CStr(Val(Ball(2))) Or BH60 = CStr(Val(Ball(4))) Or BH60 = CStr(Val(Ball(5))) Then
                        FX(61) = 1
                    End If
                End If

                ' The same two digits are compared as a number against ball 2 for FX(64) and
                ' against ball 4 for FX(65).
                If CInt(Val(SecondLastA(3)) & Val(FirstLastA(4))) = Val(Ball(2)) Then FX(64) = 1
                If CInt(Val(SecondLastA(3)) & Val(FirstLastA(4))) = Val(Ball(4)) Then FX(65) = 1

                Dim BH100 As Integer = Math.Abs(Val(SecondLastA(5)) * Val(SecondLastA(1)))


                ' BH1009 is reused for several products of array entries, and each product is
                ' compared with its own set of balls. For example, entries 3 and 4 give 12, which
                ' sets the flag when one of the listed balls is 12.
                Dim BH1009 = Math.Abs(Val(SecondLastA(2)) * Val(SecondLastA(4)))
                If BH1009 = Val(Ball(2)) Then FX(71) = 1
                If BH1009 = Val(Ball(2)) Then FX(71) = 1
                If BH1009 = Val(Ball(3)) Then FX(71) = 1
                If BH1009 = Val(Ball(5)) Then FX(71) = 1


                BH1009 = Math.Abs(Val(SecondLastA(2)) * Val(SecondLastA(5)))
                If BH1009 = Val(Ball(1)) Then FX(72) = 1
                If BH1009 = Val(Ball(3)) Then FX(72) = 1
                If BH1009 = Val(Ball(4)) Then FX(72) = 1
                If BH1009 = Val(Ball(5)) Then FX(72) = 1

                If Math.Abs(Val(SecondLastA(5)) * Val(FirstLastA(5))) = Val(Ball(2)) Then FX(73) = 1

                BH1009 = Math.Abs(Val(SecondLastA(5)) * Val(FirstLastA(5)))
                If BH1009 = Val(Ball(3)) Then FX(74) = 1
                If BH1009 = Val(Ball(4)) Then FX(74) = 1
                If BH1009 = Val(Ball(5)) Then FX(74) = 1


                BH1009 = Math.Abs(Val(SecondLastA(4)) * Val(FirstLastA(4)))
                If BH1009 = Val(Ball(2)) Then FX(75) = 1
                If BH1009 = Val(Ball(4)) Then FX(75) = 1
                If BH1009 = Val(Ball(5)) Then FX(75) = 1

                BH1009 = Math.Abs(Val(SecondLastA(3)) * Val(FirstLastA(3)))
                If BH1009 = Val(Ball(4)) Then FX(76) = 1
                If BH1009 = Val(Ball(5)) Then FX(76) = 1

                If Math.Abs(Val(SecondLastA(2)) * Val(FirstLastA(2))) = Val(Ball(1)) Then FX(77) = 1

                BH1009 = Math.Abs(Val(SecondLastA(2)) * Val(FirstLastA(2)))
                If BH1009 = Val(Ball(3)) Then FX(78) = 1
                If BH1009 = Val(Ball(4)) Then FX(78) = 1
                If BH1009 = Val(Ball(5)) Then FX(78) = 1

                If Math.Abs(Val(SecondLastA(1)) * Val(FirstLastA(1))) = Val(Ball(x)) Then FX(79) = 1

            Next

            ' Builds a number from ball 2's units digit and ball 5's tens digit. For example, 17
            ' and 41 give "74", which is compared with balls 4 and 5.
            For x = 4 To 5
                If CInt(Val(Units(2)) & Val(Tens(5))) = Val(Ball(x)) Then FX(81) = 1
            Next

            ' FX(83) and FX(85) use the digit order SecondLastA(3) then SecondLastA(2), while
            ' FX(84) uses the reverse. For example, entries 2 and 5 give 25 for the first and 52
            ' for the second.
            If CInt(Val(SecondLastA(3)) & Val(SecondLastA(2))) = Val(Ball(1)) Then FX(83) = 1
            If CInt(Val(SecondLastA(2)) & Val(SecondLastA(3))) = Val(Ball(5)) Then FX(84) = 1
            If CInt(Val(SecondLastA(3)) & Val(SecondLastA(2))) = Val(Ball(5)) Then FX(85) = 1
            ' These checks index SecondLastA and FirstLastA up to 8, so both arrays must have at
            ' least that many entries.
            Dim BH11 As String = (Val(SecondLastA(8)) & Val(FirstLastA(7)))
            If BH11 = CStr(Val(Ball(1))) Or BH11 = CStr(Val(Ball(4))) Or BH11 = CStr(Val(Ball(5))) Then FX(86) = 1
            Dim BH22 As String = (Val(SecondLastA(8)) & Val(SecondLastA(7)))
            If BH22 = CStr(Val(Ball(2))) Or BH22 = CStr(Val(Ball(3))) Or BH22 = CStr(Val(Ball(5))) Then FX(87) = 1

            For x = 1 To 5
                If CInt(Val(SecondLastA(7)) & Val(SecondLastA(8))) = Val(Ball(x)) Then FX(88) = 1
            Next

            ' As with BH60, this comparison is done on strings, so a leading zero from
            ' FirstLastA(3) = 0 prevents any match.
            Dim BH9 As String = (Val(FirstLastA(3)) & Val(SecondLastA(4)))

            If BH9 = CStr(Val(Ball(1))) Or BH9 = CStr(Val(Ball(4))) Or BH9 = CStr(Val(Ball(5))) Then FX(89) = 1
            ' These four checks compare the same concatenated number, with each ball position
            ' getting its own flag from FX(90) to FX(93).
            If CInt(Val(FirstLastA(4)) & Val(FirstLastA(5))) = Val(Ball(1)) Then FX(90) = 1
            If CInt(Val(FirstLastA(4)) & Val(FirstLastA(5))) = Val(Ball(2)) Then FX(91) = 1
            If CInt(Val(FirstLastA(4)) & Val(FirstLastA(5))) = Val(Ball(3)) Then FX(92) = 1
            If CInt(Val(FirstLastA(4)) & Val(FirstLastA(5))) = Val(Ball(5)) Then FX(93) = 1
            Dim BH999 As String = (Val(FirstLastA(5)) & Val(FirstLastA(4)))
            If BH999 = CStr(Val(Ball(1))) Or BH999 = CStr(Val(Ball(2))) Or BH999 = CStr(Val(Ball(3))) Or BH999 = CStr(Val(Ball(4))) Then FX(94) = 1

            ' The same sum is tested against each ball separately, giving FX(95) through FX(99)
            ' for balls 1 to 5.
            If Math.Abs(Val(FirstLastA(5)) + Val(SecondLastA(5))) = Val(Ball(1)) Then FX(95) = 1
            If Math.Abs(Val(FirstLastA(5)) + Val(SecondLastA(5))) = Val(Ball(2)) Then FX(96) = 1
            If Math.Abs(Val(FirstLastA(5)) + Val(SecondLastA(5))) = Val(Ball(3)) Then FX(97) = 1
            If Math.Abs(Val(FirstLastA(5)) + Val(SecondLastA(5))) = Val(Ball(4)) Then FX(98) = 1
            If Math.Abs(Val(FirstLastA(5)) + Val(SecondLastA(5))) = Val(Ball(5)) Then FX(99) = 1


            ' This is the digit sum of ball 5. For example, 45 gives 9, which is compared with
            ' balls 1, 3, 4 and 5.
            Dim BH1001 = Math.Abs(Val(Tens(5)) + Val(Units(5)))
            If BH1001 = Val(Ball(1)) Or BH1001 = Val(Ball(3)) Or BH1001 = Val(Ball(4)) Or BH1001 = Val(Ball(5)) Then FX(100) = 1


            Dim BH1000 = (Val(SecondLastA(1)))
            If BH1000 = Val(Ball(2)) Or BH1000 = Val(Ball(3)) Or BH1000 = Val(Ball(4)) Or BH1000 = Val(Ball(5)) Then FX(101) = 1

            Dim BH102 = (Val(SecondLastA(2)))
            If BH102 = Val(Ball(3)) Or BH102 = Val(Ball(4)) Or BH102 = Val(Ball(5)) Then FX(102) = 1

            ' BothLastA(1) plus 10 is compared with every ball except ball 2.
            Dim Pass30 = Math.Abs(Val(BothLastA(1)) + 10)
            If Pass30 = Val(Ball(1)) Then FX(104) = 1
            If Pass30 = Val(Ball(3)) Then FX(104) = 1
            If Pass30 = Val(Ball(4)) Then FX(104) = 1
            If Pass30 = Val(Ball(5)) Then FX(104) = 1

            ' Reverses the digits of ball 4. For example, 36 gives "63", which is compared with
            ' ball 2.
            If CInt(Val(Units(4)) & Val(Tens(4))) = Val(Ball(2)) Then FX(105) = 1


            ' The absolute difference of ball 2's tens digit and ball 4's units digit is compared
            ' with ball 1.
            If Math.Abs(Val(Tens(2)) - Val(Units(4))) = Val(Ball(1)) Then FX(107) = 1


            ' Each check adds a ball's units digit to the entry at the same position and is
            ' skipped when that entry is 0. For example, units 3 plus an entry of 4 gives 7,
            ' tested against that same ball.
            If Val(SecondLastA(1)) <> 0 Then
                If Math.Abs(Val(Units(1)) + Val(SecondLastA(1))) = Val(Ball(1)) Then FX(109) = 1
            End If
            If Val(SecondLastA(2)) <> 0 Then
                If Math.Abs(Val(Units(2)) + Val(SecondLastA(2))) = Val(Ball(2)) Then FX(110) = 1
            End If
            If Val(SecondLastA(3)) <> 0 Then
                If Math.Abs(Val(Units(3)) + Val(SecondLastA(3))) = Val(Ball(3)) Then FX(111) = 1
            End If
            If Val(SecondLastA(4)) <> 0 Then
                If Math.Abs(Val(Units(4)) + Val(SecondLastA(4))) = Val(Ball(4)) Then FX(112) = 1
            End If
            If Val(SecondLastA(5)) <> 0 Then
                If Math.Abs(Val(Units(5)) + Val(SecondLastA(5))) = Val(Ball(5)) Then FX(113) = 1
            End If
            ' These compare sums and absolute differences of paired array entries with ball 2
            ' only, each with its own flag.
            If Math.Abs(Val(FirstLastA(1)) + Val(SecondLastA(1))) = Val(Ball(2)) Then FX(114) = 1
            If Math.Abs(Val(SecondLastA(1)) - Val(FirstLastA(1))) = Val(Ball(2)) Then FX(115) = 1
            If Math.Abs(Val(BothLastA(4)) - 2) = Val(Ball(2)) Then FX(116) = 1
            If Math.Abs(Val(SecondLastA(2)) - Val(FirstLastA(2))) = Val(Ball(2)) Then FX(117) = 1

            Dim BL11 As Integer = Val(Units(4))
            Dim BL22 As Integer = Val(Units(1))
            If BL11 = 0 Then BL11 = 1
            If BL22 = 0 Then BL22 = 1
            If BL11 = 0 And BL22 = 0 Then
                BL11 = 1
                BL22 = 0
            End If

            ' Set only when the fourth entries of the two arrays differ by exactly 1 and the first
            ' ball is 01.
            If Math.Abs(Val(SecondLastA(4)) - Val(FirstLastA(4))) = 1 Then
                If Val(Ball(1)) = 1 Then
                    FX(120) = 1
                End If
            End If

            ' Set when the first ball is in the 30s. Save1(122) tests FX(122) <= 1, so this flag
            ' never fails a line.
            If Val(Tens(1)) = 3 Then
                FX(122) = 1
            End If

            ' Abs(SecondLastA(5) - 2) = 2 holds for an entry of 0 or 4. Ball 5 must also end in 2.
            If Math.Abs(Val(SecondLastA(5)) - 2) = 2 Then If Val(Units(5)) = 2 Then FX(128) = 1


            '-------------------- Filters ----------------------------

            Save1(1) = FX(1) <= 1 : Save1(2) = FX(2) <= 1
            ' Each entry is True when the line passes. Flags only hold 0 or 1, so a "<= 1" test
            ' always passes, a "= 1" test passes only when the check matched, and a "= 0" test
            ' passes only when it did not.
            Save1(3) = FX(3) = 1 : Save1(4) = FX(4) <= 1
            Save1(5) = FX(5) = 1 : Save1(6) = FX(6) <= 1
            Save1(7) = FX(7) = 1 : Save1(8) = FX(8) <= 1
            Save1(9) = FX(9) = 1 : Save1(10) = FX(10) <= 1
            Save1(11) = FX(11) <= 1 : Save1(12) = FX(12) <= 1
            Save1(13) = FX(13) <= 1 : Save1(14) = FX(14) <= 1 : Save1(15) = FX(15) <= 1 : Save1(16) = FX(16) <= 1
            Save1(17) = FX(17) <= 1 : Save1(18) = FX(18) <= 1 : Save1(19) = FX(19) <= 1 : Save1(20) = FX(20) = 1 : Save1(21) = FX(21) <= 1
            Save1(22) = FX(22) <= 1 : Save1(23) = FX(23) <= 1 : Save1(24) = FX(24) <= 1 : Save1(25) = FX(25) <= 1
            ' FX(31) is the one flag from the digit loop that must stay clear. Indices 3, 5, 7, 9
            ' and 20 are the only ones that must be set.
            Save1(26) = FX(26) <= 1 : Save1(27) = FX(27) <= 1 : Save1(28) = FX(28) <= 1 : Save1(29) = FX(29) <= 1 : Save1(30) = FX(30) <= 1 : Save1(31) = FX(31) = 0
            Save1(32) = FX(32) <= 1 : Save1(33) = FX(33) <= 1 : Save1(34) = FX(34) = 0 : Save1(35) = FX(35) = 0 : Save1(36) = FX(36) = 0 : Save1(37) = FX(37) = 0
            Save1(38) = FX(38) = 0 : Save1(39) = FX(39) = 0 : Save1(40) = FX(40) = 0 : Save1(41) = FX(41) = 0 : Save1(42) = FX(42) = 0 : Save1(43) = FX(43) = 0
            Save1(44) = FX(44) = 0 : Save1(45) = FX(45) = 0 : Save1(46) = FX(46) = 0 : Save1(47) = FX(47) = 0 : Save1(48) = FX(48) = 0
            Save1(49) = FX(49) = 0 : Save1(50) = FX(50) = 0
            Save1(51) = FX(51) = 0
            Save1(52) = FX(52) = 0
            Save1(53) = FX(53) = 0
            Save1(54) = FX(54) = 0
            Save1(55) = FX(55) = 0
            Save1(56) = FX(56) = 0
            Save1(57) = FX(57) = 0
            Save1(58) = FX(58) = 0
            Save1(59) = FX(59) = 0
            Save1(60) = FX(60) = 0
            Save1(61) = FX(61) <= 1 : Save1(62) = FX(62) = 0 : Save1(63) = FX(63) = 0 : Save1(64) = FX(64) = 0
            Save1(65) = FX(65) = 0 : Save1(66) = FX(66) = 0 : Save1(67) = FX(67) = 0
            Save1(68) = FX(68) = 0 : Save1(69) = FX(69) = 0 : Save1(70) = FX(70) = 0
            Save1(71) = FX(71) = 0 : Save1(72) = FX(72) = 0
            Save1(73) = FX(73) = 0 : Save1(74) = FX(74) = 0 : Save1(75) = FX(75) = 0 : Save1(76) = FX(76) = 0
            Save1(77) = FX(77) = 0 : Save1(78) = FX(78) = 0 : Save1(79) = FX(79) = 0 : Save1(80) = FX(80) = 0
            Save1(81) = FX(81) = 0 : Save1(82) = FX(82) = 0
            Save1(83) = FX(83) = 0 : Save1(84) = FX(84) = 0 : Save1(85) = FX(85) = 0
            Save1(86) = FX(86) = 0 : Save1(87) = FX(87) = 0
            Save1(88) = FX(88) = 0 : Save1(89) = FX(89) = 0 : Save1(90) = FX(90) = 0 : Save1(91) = FX(91) = 0 : Save1(92) = FX(92) = 0 : Save1(93) = FX(93) = 0
            Save1(94) = FX(94) = 0 : Save1(95) = FX(95) = 0 : Save1(96) = FX(96) = 0 : Save1(97) = FX(97) = 0 : Save1(98) = FX(98) = 0
            Save1(99) = FX(99) = 0 : Save1(100) = FX(100) = 0 : Save1(101) = FX(101) = 0
            Save1(102) = FX(102) = 0 : Save1(103) = FX(103) = 0 : Save1(104) = FX(104) = 0 : Save1(105) = FX(105) = 0
            Save1(106) = FX(106) = 0 : Save1(107) = FX(107) = 0 : Save1(108) = FX(108) = 0 : Save1(109) = FX(109) = 0 : Save1(110) = FX(110) = 0
            Save1(111) = FX(111) = 0 : Save1(112) = FX(112) = 0 : Save1(113) = FX(113) = 0 : Save1(114) = FX(114) = 0 : Save1(115) = FX(115) = 0 : Save1(116) = FX(116) = 0 : Save1(117) = FX(117) <= 1 : Save1(118) = FX(118) = 0
            Save1(119) = FX(119) = 0 : Save1(120) = FX(120) = 0 : Save1(121) = FX(121) = 0
            Save1(122) = FX(122) <= 1 : Save1(123) = FX(123) = 0 : Save1(124) = FX(124) = 0
            Save1(125) = FX(125) = 0 : Save1(126) = FX(126) = 0 : Save1(127) = FX(127) = 0 : Save1(128) = FX(128) = 0 : Save1(129) = FX(129) = 0


            For x = 1 To 129
                ' The condition lists 102 of the 129 entries. If any of them is False, Skip_Total
                ' stays 0. Otherwise each x counts when Save1(x) is True, so the score is 102 plus
                ' the number of the 27 unlisted entries (47, 54, 64 and others) that pass, giving
                ' a range of 102 to 129.
                If Save1(x) = True And Save1(1) = True And Save1(2) = True And Save1(3) = True And Save1(4) = True And Save1(5) = True And Save1(6) = True And Save1(7) = True And Save1(8) = True And Save1(9) = True And Save1(10) = True And Save1(11) = True And Save1(12) = True And Save1(13) = True And Save1(14) = True And Save1(15) = True And Save1(16) = True And Save1(17) = True And Save1(18) = True And Save1(19) = True And Save1(20) = True And Save1(21) = True And Save1(22) = True And Save1(23) = True And Save1(24) = True And Save1(25) = True And Save1(26) = True And Save1(27) = True And Save1(28) = True And Save1(29) = True And Save1(30) = True And Save1(31) = True And Save1(32) = True And Save1(33) = True And Save1(34) = True And Save1(35) = True And Save1(36) = True And Save1(37) = True And Save1(38) = True And Save1(39) = True And Save1(40) = True And Save1(41) = True And Save1(42) = True And Save1(43) = True And Save1(44) = True And Save1(45) = True And Save1(46) = True And Save1(48) = True And Save1(49) = True And Save1(50) = True And Save1(51) = True And Save1(52) = True And Save1(53) = True And Save1(55) = True And Save1(56) = True And Save1(57) = True And Save1(58) = True And Save1(59) = True And Save1(60) = True And Save1(61) = True And Save1(62) = True And Save1(63) = True And Save1(65) = True And Save1(66) = True And Save1(67) = True And Save1(68) = True And Save1(69) = True And Save1(70) = True And Save1(71) = True And Save1(75) = True And Save1(76) = True And Save1(78) = True And Save1(79) = True And Save1(80) = True And Save1(82) = True And Save1(92) = True And Save1(93) = True And Save1(98) = True And Save1(99) = True And Save1(101) = True And Save1(102) = True And Save1(103) = True And Save1(106) = True And Save1(108) = True And Save1(109) = True And Save1(110) = True And Save1(111) = True And Save1(112) = True And Save1(113) = True And Save1(114) = True And Save1(115) = True And Save1(117) = True And Save1(118) = True And Save1(119) = True And Save1(120) = True And Save1(121) = True And Save1(122) = True And Save1(123) = True And Save1(124) = True And Save1(125) = True And Save1(126) = True And Save1(127) = True And Save1(128) = True Then
                    Skip_Total = Skip_Total + 1
                End If
            Next

            ' When chkBoxCA is ticked, every combination's score is appended, including 0 scores.
            If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                Dim PathAnswer As String

                PathAnswer = My.Application.Info.DirectoryPath & "/Database/Answers/Filter9.txt"


                Dim AnswerWriter As StreamWriter
                AnswerWriter = New StreamWriter(PathAnswer, True)
                AnswerWriter.Write(Skip_Total & " " & vbCrLf)
                AnswerWriter.Close()
            End If


            'Save Failed Match Numbers
            FilterN(9) = x

            ' Test mode writes one failure line for each False entry, then one summary line per
            ' combination. Both files are opened and closed for every write.
            If Test_Mode = True Then

                For x = 1 To 129
                    If Save1(x) = False Then

                        Dim PathFailedLog As String

                        PathFailedLog = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter9.txt"

                        Dim FailedWriter As StreamWriter
                        FailedWriter = New StreamWriter(PathFailedLog, True)
                        ' Each record holds the score, the five main balls and the index of the
                        ' failed entry. Ball(6) is left out.
                        FailedWriter.Write(Skip_Total & " " & Ball(1) & " " & Ball(2) & " " & Ball(3) & " " & Ball(4) & " " & Ball(5) & " " & x & vbNewLine)
                        FailedWriter.Close()

                    End If
                Next


                Dim PathTestLog As String
                PathTestLog = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter9.txt"
                Dim af0 As StreamWriter
                af0 = New StreamWriter(PathTestLog, True)
                af0.Write(Skip_Total & "   " & Ball(1) & " " & Ball(2) & " " & Ball(3) & " " & Ball(4) & " " & Ball(5) & vbNewLine)
                af0.Close()

                Application.DoEvents()

            End If

            ' With AutoSetA off and chkBoxSL ticked, a message box blocks on every line. Otherwise
            ' the score is stored in SATM(9) for other code to read.
            If AutoSetA = False And frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                MsgBox(Skip_Total)
            Else
                SATM(9) = Skip_Total
                ASAF = True
            End If

            ' Both bounds are inclusive and parsed from text on every line, so non-numeric text
            ' throws here. Because scores are 0 or 102 to 129, a lower bound of 0 also keeps every
            ' line that failed the listed entries.
            If Skip_Total >= CInt(SetAnswers.sAF9.Text) Then ' Answer Set Range Check
                If Skip_Total <= CInt(SetAnswers.sAF9b.Text) Then ' Answer Set Range Check
                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match"
                    ResultsSave = ResultsSave + 1
                    ' The stored line keeps the text form of all six balls, bonus included, with
                    ' leading zeros and single spaces. It is written out only after the loop ends.
                    ResultsSplit(ResultsSave) = Ball(1) & " " & Ball(2) & " " & Ball(3) & " " & Ball(4) & " " & Ball(5) & " " & Ball(6)
                    With frmSYDEDEX
                        frmSYDEDEX.Ft = frmSYDEDEX.Ft + 1
                        .lblFT.Text = frmSYDEDEX.Ft
                    End With
                Else
                    ' A score above the upper bound is counted the same way as one below the lower
                    ' bound.
                    Fnm = Fnm + 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        ' This decrement is what the next stage reads back as FileLength, so lblDT
                        ' must change only here, at the initial count and when no line is kept.
                        .lblDT.Text = Val(.lblDT.Text) - 1
                    End With
                End If
            Else
                Fnm = Fnm + 1
                With frmSYDEDEX
                    .lblMatch.Text = "No Match"
                    .lblFNM.Text = Fnm
                    .lblDT.Text = Val(.lblDT.Text) - 1
                End With
            End If


            ' Clearing every entry from 1 to 129 is required, because the checks only ever set
            ' flags to 1. Without this reset, a match from one line would carry into the next.
            Skip_Total = 0
            Skip_Total_TM = 0
            For x = 1 To 129
                Save1(x) = False
                FX(x) = 0
                TestModeAF(x) = 0
            Next

            ' SavePlace is incremented and then set back to 0 a few steps later, so it returns to
            ' 0 after every line.
            SavePlace = SavePlace + 1
            With frmSYDEDEX.PBarMain
                ' The bar tracks lines read against the count from the start of the run, not
                ' against lblDT, which shrinks as lines are rejected.
                .Maximum = FileLength
                .Minimum = 0
                .Value = line
            End With


            Application.DoEvents()

            With frmSYDEDEX
                .lblB1.Text = Ball(1)
                .lblB2.Text = Ball(2)
                .lblB3.Text = Ball(3)
                .lblB4.Text = Ball(4)
                .lblB5.Text = Ball(5)
                .lblB6.Text = Ball(6)
            End With

            SavePlace = 0

            ' Remain_Time is not changed in this constructor, so this shows whatever value other
            ' code has left in it.
            frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)

        Loop
    End Using

    ' Results are saved only when both chkBoxSL and chkBoxTM are unticked.
    If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
        If frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
            'Save Filtered Results
            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Saving Results..."
            ' The writer appends to Path & FilterFileSave. Old results are cleared only by the
            ' deletion at the start, and only when that path names the same file.
            Dim ts As New StreamWriter(Path & FilterFileSave, True)
            For x = 1 To ResultsSave
                ts.WriteLine(ResultsSplit(x))
                With frmSYDEDEX.PBarMain
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                End With
                ' Each entry is released once it is written, so the array empties as the save
                ' proceeds.
                ResultsSplit(x) = Nothing
                Application.DoEvents()
            Next
            ts.Close()
        End If
    End If

    ' The stage advances only if at least one combination fell within the answer range. Otherwise
    ' the next run repeats this stage number on the same input, so lblDT goes back to its line
    ' count.
    If Next_File = True Then
        FilterNumber = FilterNumber + 1
    Else
        frmSYDEDEX.lblDT.Text = FileLength
    End If

    frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
    frmSYDEDEX.Label5.Text = "Cleaning..."
    ' The working arrays are dropped before control passes to the start handler below.
    Lines = Nothing
    ResultsSplit = Nothing
    FX = Nothing

    Application.DoEvents()

    With frmSYDEDEX

        .lblFilterName.Text = "Finished..."
        .Label5.Text = "Finished..."
        .lblMatch.Text = "..."
        .picWait.Visible = False
        ' The form's start handler is called directly with Nothing as the sender, so that handler
        ' must not rely on its sender argument.
        .CmdStartm_Click_1(Nothing, EventArgs.Empty)
    End With

End Sub
End Class
End Namespace
