' Runs one filter stage over a file of drawn-number lines, all from inside the constructor. It
' picks the input file from the smart-list, check-answers or test-mode settings, or from the
' previous stage's output. It reads each line as fixed-width two-digit balls and compares them
' with the shared BothLastA array of earlier drawings. The results go into Save1 pass flags, and
' Skip_Total counts the passing slots. Lines whose total falls inside the SetAnswers bounds are
' kept and then appended to lotto_filterN.txt. Progress and state move through module-level
' variables (FilterFile, FilterNumber, FileLength, Save1, Skip_Total, ResultsSave) and labels on
' frmSYDEDEX, which the next stage reads.
Imports System.IO

Namespace Filters
''' <summary>
''' Holds no fields of its own. Every input, counter and result is read from or written to
''' module-level variables and the main form.
''' </summary>
Public Class Filter06
    ''' <summary>
    ''' The whole filter runs in the constructor. Creating an instance reads the input, writes the
    ''' outputs, updates the form and then calls the form's start handler before New returns.
    ''' </summary>
    Sub New()
        'reset if already done a drawing
        FilterFile = GetFilterFileName(FilterFile)

        'if using smart list then the file will be called exactly this
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            ' Smart-list mode reads a fixed file and restarts numbering at 1, so the block below
            ' counts the database again.
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If

        ' This check comes after the smart-list check, so when both boxes are ticked the
        ' check-answers file and FilterNumber 1 win.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If

        ' DoEvents lets the form repaint its labels and handle input during this long synchronous
        ' run. The repeated calls below serve the same purpose.
        Application.DoEvents()

        'if starting from filter 1
        If FilterNumber <= 1 Then
            ' Only a first stage counts its input file. DbCount leaves the result in CountTotal,
            ' and that value becomes FileLength and the displayed total in lblDT.
            frmSYDEDEX.Label5.Text = "Loading Database..."
            Application.DoEvents()
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength
        End If

        'dim some variables
        If FilterNumber > 1 Then
            ' A later stage reads the previous stage's output. For example, FilterNumber 4 reads
            ' lotto_filter3.txt and writes lotto_filter4.txt. Its length comes from lblDT, which
            ' the previous stage reduced to its kept-line count.
            FilterFile = "lotto_filter" & FilterNumber - 1 & ".txt"
            ' lblDT.Text is a string and is converted implicitly here. A non-numeric label would
            ' make this assignment fail.
            FileLength = frmSYDEDEX.lblDT.Text
        End If

        ' The clamp runs after the counting block above. A FilterNumber of 0 therefore still
        ' counts the database, and then writes lotto_filter1.txt.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If

        Application.DoEvents()
        ' Next_File stays False unless at least one line is kept in the loop. Its final value
        ' decides whether FilterNumber advances.
        Next_File = False

        'set some variables
        FilterFileSave = "lotto_filter" & FilterNumber & ".txt"

        'delete the filter we are running if it exists
        FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
        ' The output is opened in append mode when it is saved, so an old copy is removed first.
        ' Smart-list and test-mode runs skip the delete, and the save step below also skips
        ' writing when the smart-list or test-mode box is ticked.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Test_Mode = False Then
                If System.IO.File.Exists(FileDel) = True Then
                    System.IO.File.Delete(FileDel)
                End If
            End If
        End If

        ' The test-mode log is appended to once per line, so it is cleared at the start of each
        ' run.
        If Test_Mode = True Then
            'delete the test files
            FileDel = (My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter6.txt")
            If System.IO.File.Exists(FileDel) = True Then
                System.IO.File.Delete(FileDel)
            End If
        End If

        ' The failed-slot log is also appended to per line, and it is cleared here for the same
        ' reason.
        If Test_Mode = True Then
            'delete previousely failed numbers
            FileDel = (My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter6.txt")
            If System.IO.File.Exists(FileDel) = True Then
                System.IO.File.Delete(FileDel)
            End If
        End If

        ' In check-answers mode the answers file gets one appended line per input line, so it
        ' starts empty.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            'delete the answer files
            FileDel = (My.Application.Info.DirectoryPath & "/Database/Answers/Filter6.txt")
            If System.IO.File.Exists(FileDel) = True Then
                System.IO.File.Delete(FileDel)
            End If
        End If

        frmSYDEDEX.lblFilterName.Text = "(Same Numbers From Last Drawings)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"

        Application.DoEvents()
        ' ----------- Dim Integers -----------
        Dim iKS(17) As Integer

        ' ST and ST_Save are indexed from 1 by LC and ResultsSave. Their upper bound of FileLength
        ' is the most lines this stage can read or keep without going out of range.
        Dim ST(FileLength) As String, ST_Save(FileLength) As String, Count_A(61) As Integer

        ' These counters and flags describe the current line only. They are zeroed at the end of
        ' each pass through the loop.
        Dim iCount_d5 As Integer, iCount_a11 As Integer, iCount_d1 As Integer

        Dim b(61) As Integer, Count_B(61) As Integer

        Dim iCount_p1(10) As Integer, iCount_p2(10) As Integer, iCount_p3(10) As Integer, iCount_p4(10) As Integer, Count_Cb(50) As Integer

        Dim iCount_d11 As Integer, iCount_d12 As Integer, iCount_d17 As Integer, iCount_d9 As Integer, iCount_s As Integer

        Dim iCount_a4 As Integer, iCount_a5 As Integer, iCount_a7 As Integer, iCount_d6 As Integer, iCount_d7 As Integer

        Dim iCount_a1 As Integer, iCount_d10 As Integer, iCount_a11b As Integer, iCount_a11c As Integer

        ' iCount_Range is added to the tens digit of ball 5 in the end/start checks below.
        Const iCount_Range As Integer = 1

        ' Both test counters start at 1 and rise by one for each line read in test mode.
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0

        SALoad = True

        Application.DoEvents()

        frmSYDEDEX.Label5.Text = "Running Filter..."


        ' LC is the 1-based number of the line just read. It indexes ST and drives the progress
        ' bar.
        Dim LC As Integer = 0

        'if in test mode use a smaller database
        If Test_Mode = True Then
            ' The override comes after FileLength was set, so FileLength and the array sizes still
            ' come from the file chosen earlier.
            FilterFile = "Smart_List--(Test).txt"
        End If
        ' ----------- Open First File -----------
        'Filter File Start
        Using reader As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
            ' Peek returns -1 at end of stream, so the loop runs once per remaining line,
            ' including a last line without a newline.
            While reader.Peek >= 0
                If Test_Mode = True Then
                    'used to count the drawing to set the test skip amount - needed here
                    TestModeiCount += 1
                    TestModeiCount_T += 1

                    'start the last 15 process
                    Dim ObjLast15 As New Last15
                    ' In test mode both passes run once for every line read, before that line is
                    ' split.
                    ObjLast15.Last15WithSingles()

                    'process second pass
                    Dim ObjLast15SecondPass As New Last15SecondPass
                    ObjLast15SecondPass.Last15WithSingles_Second_Pass()

                End If

                'load
                LC += 1
                ST(LC) = reader.ReadLine()

                'split into balls
                Dim iStrLine(6) As String
                ' Lines use a fixed layout: two-digit balls starting at columns 1, 4, 7, 10, 13
                ' and 16. For example, "05 12 23 34 45 06" gives iStrLine(1) = "05" through
                ' iStrLine(6) = "06". Index 0 is not used.
                iStrLine(6) = Mid(ST(LC), 16, 2)
                iStrLine(5) = Mid(ST(LC), 13, 2)
                iStrLine(4) = Mid(ST(LC), 10, 2)
                iStrLine(3) = Mid(ST(LC), 7, 2)
                iStrLine(2) = Mid(ST(LC), 4, 2)
                iStrLine(1) = Mid(ST(LC), 1, 2)

                Dim iStrLineC(6) As String
                ' iStrLineC holds the tens digit of balls 1 to 5. For "45" it holds "4". Only
                ' iStrLineC(5) is used by the checks below.
                iStrLineC(1) = Mid(iStrLine(1), 1, 1)
                iStrLineC(2) = Mid(iStrLine(2), 1, 1)
                iStrLineC(3) = Mid(iStrLine(3), 1, 1)
                iStrLineC(4) = Mid(iStrLine(4), 1, 1)
                iStrLineC(5) = Mid(iStrLine(5), 1, 1)

                Dim iStrLineC1(6) As String
                ' iStrLineC1 holds the units digit of balls 1 to 5. For "45" it holds "5".
                iStrLineC1(1) = Mid(iStrLine(1), 2, 1)
                iStrLineC1(2) = Mid(iStrLine(2), 2, 1)
                iStrLineC1(3) = Mid(iStrLine(3), 2, 1)
                iStrLineC1(4) = Mid(iStrLine(4), 2, 1)
                iStrLineC1(5) = Mid(iStrLine(5), 2, 1)

                '/ End Filter Start

                ' ---------- Start Filter 1 ----------
                ' ---------- Check Numbers Matched  ----------
                If Val(iStrLine(3)) = Val(BothLastA(1)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(2)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(6)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(7)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(11)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(12)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(16)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(17)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(21)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(22)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(26)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(27)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(31)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(32)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(36)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(37)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(41)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(42)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(46)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(47)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(51)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(52)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(56)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(57)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(61)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(62)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(66)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(67)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(71)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(72)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(76)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(77)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(81)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(82)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(86)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(87)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(91)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(92)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(96)) Then iCount_d1 += 1
                If Val(iStrLine(3)) = Val(BothLastA(97)) Then iCount_d1 += 1

                ' Same numbers as last drawing - b(2)
                If Val(iStrLine(4)) = Val(BothLastA(1)) Then b(1) = 1
                If Val(iStrLine(4)) = Val(BothLastA(2)) Then b(2) = 1
                If Val(iStrLine(4)) = Val(BothLastA(6)) Then b(3) = 1
                If Val(iStrLine(4)) = Val(BothLastA(7)) Then b(4) = 1
                If Val(iStrLine(4)) = Val(BothLastA(11)) Then b(5) = 1
                If Val(iStrLine(4)) = Val(BothLastA(12)) Then b(6) = 1
                If Val(iStrLine(4)) = Val(BothLastA(16)) Then b(7) = 1
                If Val(iStrLine(4)) = Val(BothLastA(17)) Then b(8) = 1
                If Val(iStrLine(4)) = Val(BothLastA(21)) Then b(9) = 1
                If Val(iStrLine(4)) = Val(BothLastA(22)) Then b(10) = 1
                If Val(iStrLine(4)) = Val(BothLastA(26)) Then b(11) = 1
                If Val(iStrLine(4)) = Val(BothLastA(27)) Then b(12) = 1
                If Val(iStrLine(4)) = Val(BothLastA(31)) Then b(13) = 1
                If Val(iStrLine(4)) = Val(BothLastA(32)) Then b(14) = 1
                If Val(iStrLine(4)) = Val(BothLastA(36)) Then b(15) = 1
                If Val(iStrLine(4)) = Val(BothLastA(37)) Then b(16) = 1
                If Val(iStrLine(4)) = Val(BothLastA(41)) Then b(17) = 1
                If Val(iStrLine(4)) = Val(BothLastA(42)) Then b(18) = 1
                If Val(iStrLine(4)) = Val(BothLastA(46)) Then b(19) = 1
                If Val(iStrLine(4)) = Val(BothLastA(47)) Then b(20) = 1
                If Val(iStrLine(4)) = Val(BothLastA(51)) Then b(21) = 1
                If Val(iStrLine(4)) = Val(BothLastA(52)) Then b(22) = 1
                If Val(iStrLine(4)) = Val(BothLastA(56)) Then b(23) = 1
                If Val(iStrLine(4)) = Val(BothLastA(57)) Then b(24) = 1
                If Val(iStrLine(4)) = Val(BothLastA(61)) Then b(25) = 1
                If Val(iStrLine(4)) = Val(BothLastA(62)) Then b(26) = 1
                If Val(iStrLine(4)) = Val(BothLastA(66)) Then b(27) = 1
                If Val(iStrLine(4)) = Val(BothLastA(67)) Then b(28) = 1
                If Val(iStrLine(4)) = Val(BothLastA(71)) Then b(29) = 1
                If Val(iStrLine(4)) = Val(BothLastA(72)) Then b(30) = 1
                If Val(iStrLine(4)) = Val(BothLastA(76)) Then b(31) = 1
                If Val(iStrLine(4)) = Val(BothLastA(77)) Then b(32) = 1
                If Val(iStrLine(4)) = Val(BothLastA(81)) Then b(33) = 1
                If Val(iStrLine(4)) = Val(BothLastA(82)) Then b(34) = 1
                If Val(iStrLine(4)) = Val(BothLastA(86)) Then b(35) = 1
                If Val(iStrLine(4)) = Val(BothLastA(87)) Then b(36) = 1
                If Val(iStrLine(4)) = Val(BothLastA(91)) Then b(38) = 1
                If Val(iStrLine(4)) = Val(BothLastA(92)) Then b(39) = 1
                If Val(iStrLine(4)) = Val(BothLastA(96)) Then b(40) = 1
                If Val(iStrLine(4)) = Val(BothLastA(97)) Then b(41) = 1

                ' Same numbers as last drawing - b(3)
                If Val(iStrLine(5)) = Val(BothLastA(1)) Then Count_B(1) = 1
                If Val(iStrLine(5)) = Val(BothLastA(2)) Then Count_B(2) = 1
                If Val(iStrLine(5)) = Val(BothLastA(3)) Then Count_B(3) = 1
                If Val(iStrLine(5)) = Val(BothLastA(6)) Then Count_B(4) = 1
                If Val(iStrLine(5)) = Val(BothLastA(7)) Then Count_B(5) = 1
                If Val(iStrLine(5)) = Val(BothLastA(8)) Then Count_B(6) = 1
                If Val(iStrLine(5)) = Val(BothLastA(11)) Then Count_B(7) = 1
                If Val(iStrLine(5)) = Val(BothLastA(12)) Then Count_B(8) = 1
                If Val(iStrLine(5)) = Val(BothLastA(13)) Then Count_B(9) = 1
                If Val(iStrLine(5)) = Val(BothLastA(16)) Then Count_B(10) = 1
                If Val(iStrLine(5)) = Val(BothLastA(17)) Then Count_B(11) = 1
                If Val(iStrLine(5)) = Val(BothLastA(18)) Then Count_B(12) = 1
                If Val(iStrLine(5)) = Val(BothLastA(21)) Then Count_B(13) = 1
                If Val(iStrLine(5)) = Val(BothLastA(22)) Then Count_B(14) = 1
                If Val(iStrLine(5)) = Val(BothLastA(23)) Then Count_B(15) = 1
                If Val(iStrLine(5)) = Val(BothLastA(26)) Then Count_B(16) = 1
                If Val(iStrLine(5)) = Val(BothLastA(27)) Then Count_B(17) = 1
                If Val(iStrLine(5)) = Val(BothLastA(28)) Then Count_B(18) = 1
                If Val(iStrLine(5)) = Val(BothLastA(31)) Then Count_B(19) = 1
                If Val(iStrLine(5)) = Val(BothLastA(32)) Then Count_B(20) = 1
                If Val(iStrLine(5)) = Val(BothLastA(33)) Then Count_B(21) = 1

                ' Check the second ball against the first ball of the last drawings
                For x = 1 To 30 Step 5

                    If Val(iStrLine(2)) = Val(BothLastA(x)) Then iCount_a11 = 1

                Next

                ' Check each ball against the same place in the last drawing
                For x = 1 To 5 Step 1

                    If Val(iStrLine(x)) = Val(BothLastA(x)) Then iCount_a1 += 1

                Next

                ' Count the balls of the last drawings that are in this line
                For y = 1 To 25 Step 1

                    Select Case Val(BothLastA(y))
                        Case Val(iStrLine(1)), Val(iStrLine(2)), Val(iStrLine(3)), Val(iStrLine(4)), Val(iStrLine(5))
                            iCount_d11 += 1
                    End Select

                Next

                If Val(BothLastA(3)) = Val(iStrLine(3)) Then iCount_d12 = 1
                If Val(BothLastA(4)) = Val(iStrLine(4)) Then iCount_d9 = 1

                ' Check each ball against the same place in the previous drawings
                For x = 1 To 71 Step 5

                    If Val(BothLastA(x)) = Val(iStrLine(1)) Then iCount_d17 += 1

                Next
                '----------------

                For x = 2 To 72 Step 5

                    If Val(BothLastA(x)) = Val(iStrLine(2)) Then iCount_d17 += 1

                Next
                '----------------

                For x = 3 To 73 Step 5

                    If Val(BothLastA(x)) = Val(iStrLine(3)) Then iCount_d17 += 1

                Next
                '----------------

                For x = 4 To 74 Step 5

                    If Val(BothLastA(x)) = Val(iStrLine(4)) Then iCount_d17 += 1

                Next
                '----------------

                For x = 5 To 75 Step 5

                    If Val(BothLastA(x)) = Val(iStrLine(5)) Then iCount_d17 += 1

                Next
                '----------------

                ' Check the first, third and fifth balls against all the last drawings
                For x = 1 To 250 Step 1

                    If Val(iStrLine(1)) = Val(BothLastA(x)) Then iCount_d10 = 1
                    If Val(iStrLine(3)) = Val(BothLastA(x)) Then iCount_a11b = 1
                    If Val(iStrLine(5)) = Val(BothLastA(x)) Then iCount_a11c = 1

                Next
                '----------------
                ' Check the two grouped balls are not the same in the last drawing (1)
                If Val(iStrLine(1)) & Val(iStrLine(2)) = Val(BothLastA(1)) & Val(BothLastA(2)) Then iCount_p1(1) = 1
                If Val(iStrLine(2)) & Val(iStrLine(3)) = Val(BothLastA(2)) & Val(BothLastA(3)) Then iCount_p2(1) = 1
                If Val(iStrLine(3)) & Val(iStrLine(4)) = Val(BothLastA(3)) & Val(BothLastA(4)) Then iCount_p3(1) = 1
                If Val(iStrLine(4)) & Val(iStrLine(5)) = Val(BothLastA(4)) & Val(BothLastA(5)) Then iCount_p4(1) = 1

                ' Check each ball is not the same as the last drawings - d1
                For x = 1 To 5 Step 1

                    ' Same numbers as the last drawing - d4
                    If Val(BothLastA(1)) = Val(iStrLine(x)) Then Count_Cb(1) = 1
                    If Val(BothLastA(2)) = Val(iStrLine(x)) Then Count_Cb(2) = 1
                    If Val(BothLastA(3)) = Val(iStrLine(x)) Then Count_Cb(3) = 1
                    If Val(BothLastA(4)) = Val(iStrLine(x)) Then Count_Cb(4) = 1
                    If Val(BothLastA(6)) = Val(iStrLine(x)) Then Count_Cb(5) = 1
                    If Val(BothLastA(11)) = Val(iStrLine(x)) Then Count_Cb(6) = 1
                    If Val(BothLastA(16)) = Val(iStrLine(x)) Then Count_Cb(7) = 1
                    If Val(BothLastA(21)) = Val(iStrLine(x)) Then Count_Cb(8) = 1
                    If Val(BothLastA(7)) = Val(iStrLine(x)) Then Count_Cb(9) = 1
                    If Val(BothLastA(8)) = Val(iStrLine(x)) Then Count_Cb(10) = 1
                    If Val(BothLastA(9)) = Val(iStrLine(x)) Then Count_Cb(11) = 1
                    If Val(BothLastA(10)) = Val(iStrLine(x)) Then Count_Cb(12) = 1
                    If Val(BothLastA(12)) = Val(iStrLine(x)) Then Count_Cb(13) = 1
                    If Val(BothLastA(13)) = Val(iStrLine(x)) Then Count_Cb(14) = 1
                    If Val(BothLastA(14)) = Val(iStrLine(x)) Then Count_Cb(15) = 1
                    If Val(BothLastA(15)) = Val(iStrLine(x)) Then Count_Cb(16) = 1

                Next

                ' Check the last ball of the last drawing is not in the first four balls
                For x = 1 To 4 Step 1

                    ' Only the first four balls are compared with BothLastA(5).
                    If Val(BothLastA(5)) = Val(iStrLine(x)) Then Count_Cb(17) = 1

                Next
                '----------------
                ' Check the end/start balls
                If Val(iStrLineC(5)) = Val(iStrLine(1)) Then Count_Cb(18) = 1
                If Math.Abs(Val(iStrLineC(5)) + iCount_Range) = Val(iStrLine(1)) Then Count_Cb(19) = 1
                ' Count_Cb(20) is set when ball 1 is exactly 10 more than BothLastA(1). For
                ' example, 07 in the last drawing and 17 now.
                If Math.Abs(Val(BothLastA(1)) + 10) = Val(iStrLine(1)) Then Count_Cb(20) = 1
                If Val(BothLastA(3)) = Val(iStrLine(1)) Then Count_Cb(21) = 1

                '-------------
                ' set the result of each check

                Save1(2) = (iCount_s = 0)
                Save1(3) = iCount_d5 <= 3
                Save1(4) = iCount_a11 <= 1
                Save1(5) = iCount_d1 <= 3
                Save1(6) = (Count_B(1) = 0)
                Save1(7) = (Count_B(2) = 0)
                Save1(8) = (Count_B(3) = 0)
                Save1(9) = (Count_B(4) = 0)
                Save1(10) = (Count_B(5) = 0)
                Save1(11) = (Count_B(6) = 0)
                Save1(12) = (Count_B(7) = 0)
                Save1(13) = (Count_B(8) = 0)
                Save1(14) = (Count_B(9) = 0)
                Save1(15) = (Count_B(10) = 0)
                Save1(16) = (Count_B(11) = 0)
                Save1(17) = (Count_B(12) = 0)
                Save1(18) = (Count_B(13) = 0)
                Save1(19) = (Count_B(14) = 0)
                Save1(20) = (Count_B(15) = 0)
                Save1(21) = (Count_B(16) = 0)
                Save1(22) = (Count_B(17) = 0)
                Save1(23) = (Count_B(18) = 0)
                Save1(24) = (Count_B(19) = 0)
                Save1(25) = (Count_B(20) = 0)
                Save1(26) = (Count_B(21) = 0)
                Save1(27) = iCount_d11 >= 4 AndAlso iCount_d11 < 8
                Save1(28) = iCount_d12 <= 1
                Save1(29) = iCount_d17 <= 8
                Save1(30) = iCount_d9 <= 1
                Save1(31) = iCount_d10 <= 1
                Save1(32) = iCount_a11b <= 1
                Save1(33) = iCount_a11c <= 1
                Save1(34) = True
                Save1(35) = (b(1) = 0)
                Save1(36) = (b(2) = 0)
                Save1(37) = (b(3) = 0)
                Save1(38) = (b(4) = 0)
                Save1(39) = (b(5) = 0)
                Save1(40) = (b(6) = 0)
                Save1(41) = (b(7) = 0)
                Save1(42) = (b(8) = 0)
                Save1(43) = (b(9) = 0)
                Save1(44) = (b(10) = 0)
                Save1(45) = (b(11) = 0)
                Save1(46) = (b(12) = 0)
                Save1(47) = (b(13) = 0)
                Save1(48) = (b(14) = 0)
                Save1(49) = (b(15) = 0)
                Save1(50) = (b(16) = 0)
                Save1(51) = (b(17) = 0)
                Save1(52) = (b(18) = 0)
                Save1(53) = (b(19) = 0)
                Save1(54) = (b(20) = 0)
                Save1(55) = (b(21) = 0)
                Save1(56) = (b(22) = 0)
                Save1(57) = (b(23) = 0)
                Save1(58) = (b(24) = 0)
                Save1(59) = (b(25) = 0)
                Save1(60) = (b(26) = 0)
                Save1(61) = (b(27) = 0)
                Save1(62) = (b(28) = 0)
                Save1(63) = (b(29) = 0)
                Save1(64) = (b(30) = 0)
                Save1(65) = (b(31) = 0)
                Save1(66) = (b(32) = 0)
                Save1(67) = (b(33) = 0)
                Save1(68) = (b(34) = 0)
                Save1(69) = (b(35) = 0)
                Save1(70) = (b(36) = 0)
                Save1(71) = (b(37) = 0)
                Save1(72) = (b(38) = 0)
                Save1(73) = (b(39) = 0)
                Save1(74) = (b(40) = 0)
                Save1(75) = (b(41) = 0)
                Save1(76) = iCount_p1(1) <= 1
                Save1(77) = iCount_p2(1) <= 1
                Save1(78) = (iCount_p3(1) = 0)
                Save1(79) = (iCount_p4(1) = 0)
                Save1(80) = Count_Cb(1) <= 1
                Save1(81) = Count_Cb(2) <= 1
                Save1(82) = Count_Cb(3) <= 1
                Save1(83) = (Count_Cb(4) = 0)
                Save1(84) = Count_Cb(5) <= 1
                Save1(85) = (Count_Cb(6) = 0)
                Save1(86) = (Count_Cb(7) = 0)
                Save1(87) = (Count_Cb(8) = 0)
                Save1(88) = Count_Cb(9) <= 1
                Save1(89) = Count_Cb(10) <= 1
                Save1(90) = Count_Cb(11) <= 1
                Save1(91) = Count_Cb(12) <= 1
                Save1(92) = (Count_Cb(13) = 0)
                Save1(93) = (Count_Cb(14) = 0)
                Save1(94) = Count_Cb(15) <= 1
                Save1(95) = Count_Cb(16) <= 1
                Save1(96) = (Count_Cb(17) = 0)
                Save1(97) = Count_Cb(18) <= 1
                Save1(98) = Count_Cb(19) <= 1
                Save1(99) = (Count_Cb(20) = 0)
                Save1(100) = (Count_Cb(21) = 0)

                ' The long condition lists the required slots. If any one of them is False,
                ' Skip_Total does not rise for this line. If all hold, Skip_Total gains one for
                ' every True slot in 1 to 100. For example, 90 True slots add 90.
                For x = 1 To 100 Step 1

                    If Save1(x) = True AndAlso Save1(2) = True AndAlso Save1(3) = True AndAlso Save1(4) = True AndAlso Save1(5) = True AndAlso Save1(6) = True AndAlso Save1(7) = True AndAlso Save1(8) = True AndAlso Save1(9) = True AndAlso Save1(10) = True AndAlso Save1(12) = True AndAlso Save1(17) = True AndAlso Save1(18) = True AndAlso Save1(20) = True AndAlso Save1(22) = True AndAlso Save1(25) = True AndAlso Save1(26) = True AndAlso Save1(28) = True AndAlso Save1(30) = True AndAlso Save1(31) = True AndAlso Save1(32) = True AndAlso Save1(33) = True AndAlso Save1(34) = True AndAlso Save1(35) = True AndAlso Save1(36) = True AndAlso Save1(39) = True AndAlso Save1(41) = True AndAlso Save1(43) = True AndAlso Save1(44) = True AndAlso Save1(45) = True AndAlso Save1(46) = True AndAlso Save1(47) = True AndAlso Save1(49) = True AndAlso Save1(51) = True AndAlso Save1(52) = True AndAlso Save1(53) = True AndAlso Save1(54) = True AndAlso Save1(55) = True AndAlso Save1(57) = True AndAlso Save1(58) = True AndAlso Save1(59) = True AndAlso Save1(60) = True AndAlso Save1(61) = True AndAlso Save1(67) = True AndAlso Save1(68) = True AndAlso Save1(69) = True AndAlso Save1(70) = True AndAlso Save1(71) = True AndAlso Save1(72) = True AndAlso Save1(73) = True AndAlso Save1(74) = True AndAlso Save1(75) = True AndAlso Save1(80) = True AndAlso Save1(81) = True AndAlso Save1(82) = True AndAlso Save1(88) = True AndAlso Save1(89) = True AndAlso Save1(90) = True AndAlso Save1(91) = True AndAlso Save1(94) = True AndAlso Save1(95) = True AndAlso Save1(96) = True AndAlso Save1(97) = True AndAlso Save1(98) = True AndAlso Save1(99) = True AndAlso Save1(100) = True Then
                        Skip_Total += 1
                    End If

                Next

                ' One line per input line records the score and the five balls. The writer is
                ' opened in append mode and closed again for each line.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    'save the answers
                    Dim File_Num_Save As String = (My.Application.Info.DirectoryPath & "/Database/Answers/Filter6.txt")
                    Dim sw1 As New StreamWriter(File_Num_Save, True)
                    sw1.Write(Skip_Total & " " & iStrLine(1) & " " & iStrLine(2) & " " & iStrLine(3) & " " & iStrLine(4) & " " & iStrLine(5) & vbNewLine)
                    sw1.Close()

                End If

                ' x here holds whatever the loop above left in it.
                FilterN(6) = x

                If Test_Mode = True Then

                    ' if in test mode and below is true 
                    For x = 1 To 100 Step 1
                        If Save1(x) = False Then
                            'save results to save file
                            Dim File_Num_Failed As String = (My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter6.txt")
                            Dim swFailed As New StreamWriter(File_Num_Failed, True)
                            swFailed.Write(Skip_Total & " " & iCount_a1 & " " & iCount_a4 & " " & iCount_a5 & " " & iCount_a7 & " " & iCount_d6 & " " & iCount_d7 & " " & iCount_d5 & " " & iCount_a11 & " " & iCount_d1 & " " & iCount_d11 & " " & iCount_d12 & " " & iCount_d17 & " " & x & vbNewLine)
                            swFailed.Close()
                        End If
                    Next
                    'save results to txt file
                    Dim File_Num_Save As String = (My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter6.txt")
                    Dim sw1 As New StreamWriter(File_Num_Save, True)
                    sw1.Write(Skip_Total & "   " & iStrLine(1) & " " & iStrLine(2) & " " & iStrLine(3) & " " & iStrLine(4) & " " & iStrLine(5) & " " & vbNewLine)
                    sw1.Close()

                    Application.DoEvents()

                End If

                ' In smart-list mode with AutoSetA off, the score of every line is shown in a
                ' blocking message box. Otherwise the score is stored in SATM(6) and ASAF is
                ' raised.
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else
                    SATM(6) = Skip_Total
                    ASAF = True
                End If

                ' The bounds are inclusive and come from text boxes. CInt throws if either box
                ' does not hold a number. For example, bounds 80 and 95 keep a line that scores 90
                ' and drop one that scores 79.
                If Skip_Total >= CInt(SetAnswers.sAF6.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF6b.Text) Then
                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match"

                    ' ResultsSave is used as a 1-based index. The kept line stores all six balls,
                    ' including the sixth one, which none of the checks use.
                    ResultsSave = ResultsSave + 1
                    ST_Save(ResultsSave) = iStrLine(1) & " " & iStrLine(2) & " " & iStrLine(3) & " " & iStrLine(4) & " " & iStrLine(5) & " " & iStrLine(6)
                    With frmSYDEDEX
                        .Ft += 1
                        .lblFT.Text = .Ft
                    End With
                Else
                    Fnm += 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        ' Reducing lblDT by one per rejected line leaves it equal to the number of
                        ' kept lines, when any is kept. The next filter reads this as its
                        ' FileLength.
                        .lblDT.Text = Val(.lblDT.Text) - 1
                    End With
                End If

                ' The per-line counters and flags are reset before the next line, because they
                ' only ever grow within a line.
                iCount_s = 0 : iCount_d5 = 0 : iCount_d1 = 0 : iCount_a11 = 0
                iCount_a1 = 0 : iCount_d11 = 0 : iCount_d12 = 0 : iCount_d9 = 0
                iCount_d17 = 0 : iCount_d10 = 0 : iCount_a11b = 0 : iCount_a11c = 0

                Skip_Total = 0 : Skip_Total_TM = 0
                iCount_p4(1) = 0 : iCount_p2(1) = 0 : iCount_p3(1) = 0 : iCount_p4(1) = 0
                For x = 1 To 60 Step 1

                    Count_A(x) = 0

                Next

                For x = 1 To 41 Step 1

                    b(x) = 0

                Next

                ' Clearing all 100 slots keeps one line's results from carrying into the next
                ' line's count.
                For x = 1 To 100 Step 1

                    Save1(x) = False

                Next

                For x = 1 To 21 Step 1

                    Count_B(x) = 0

                Next

                For x = 1 To 21 Step 1

                    Count_Cb(x) = 0

                Next

                ' The progress bar is set on every line. A ProgressBar throws if Value exceeds
                ' Maximum, so LC must not pass FileLength.
                SavePlace = SavePlace + 1
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = LC
                End With

                ' The ball labels and remaining time are refreshed only once every 60 lines, which
                ' limits how often the form repaints.
                If SavePlace >= 60 Then
                    Application.DoEvents()
                    With frmSYDEDEX
                        .lblB1.Text = iStrLine(1)
                        .lblB2.Text = iStrLine(2)
                        .lblB3.Text = iStrLine(3)
                        .lblB4.Text = iStrLine(4)
                        .lblB5.Text = iStrLine(5)
                        .lblB6.Text = iStrLine(6)
                    End With

                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If

            End While
        End Using
        ' ----------- *************** -----------
        '
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked AndAlso frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Saving Results..."

            ' The file is opened in append mode and written under Path plus the output name.
            Dim sw As New StreamWriter(Path & FilterFileSave, True)

            For x = 1 To ResultsSave Step 1

                sw.WriteLine(ST_Save(x))

                With frmSYDEDEX.PBarMain
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                End With

                ' Each saved string is released once it has been written.
                ST_Save(x) = Nothing
                Application.DoEvents()

            Next

            sw.Close()

        End If


        ' The stage only advances when at least one line was kept, so the next filter reads this
        ' file instead of an empty one. Otherwise it reads this stage's input, and lblDT is put
        ' back to that input's count.
        If Next_File = True Then
            FilterNumber += 1
        Else
            frmSYDEDEX.lblDT.Text = FileLength
        End If

        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."

        ' The arrays are released before the form's handler is called below.
        ST = Nothing : ST_Save = Nothing : Count_B = Nothing
        Count_A = Nothing : b = Nothing

        Application.DoEvents()


        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' The form's start handler is called directly, with no sender. The next step therefore
            ' runs inside this constructor, before New returns.
            .CmdStartm_Click_1(Nothing, System.EventArgs.Empty)
        End With


    End Sub


End Class
End Namespace
