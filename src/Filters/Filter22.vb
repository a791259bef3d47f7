' Scores each candidate line of six two-digit numbers against 42 digit-arithmetic conditions, and
' keeps the lines whose score falls in the range set on SetAnswers. All the work happens in the
' constructor. It picks the input file from the check boxes and FilterNumber, clears earlier
' outputs, and builds per-line product and quotient counts from MM_Drawings_Compare.txt. It then
' streams the input, scoring each line and updating frmSYDEDEX as it goes. Kept lines are held in
' memory and appended to lotto_filter{FilterNumber}.txt at the end. The history counts must be
' filled before the candidate loop compares against them, and much state such as Skip_Total,
' Save1, ResultsSave, x and y lives in shared fields.
Imports System.IO

Namespace Filters
''' <summary>
''' Has no members but its constructor, so creating an instance runs the whole filter, including its
''' file deletes, file writes and form updates.
''' </summary>
Public Class Filter22
'-----------------
' BEGIN Filter22
'-----------------

    Sub New()
        ' GetFilterFileName supplies the default input, and the two check boxes below can override
        ' it. When both are checked, the chkBoxCA file wins because it is tested last. Either
        ' override also forces FilterNumber to 1, so the line count below runs on that file.
        FilterFile = GetFilterFileName(FilterFile)
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt"
            FilterNumber = 1
        End If
        ' Per-candidate counters. The Pwr ones count digit products that equal a drawn number, and
        ' the Cmbn ones count digit quotients that equal a digit. Each is bucketed by the position
        ' of the other operand. They grow with += and are zeroed after each line.
        Dim ModCmbn As Integer = 0
        Dim MultCmbn As Integer = 0
        Dim DivdCmbn As Integer = 0
        Dim DivsCmbn As Integer = 0
        Dim RmdCmbn As Integer = 0
        Dim ModPwr As Integer = 0
        Dim MultPwr As Integer = 0
        Dim DivdPwr As Integer = 0
        Dim DivsPwr As Integer = 0
        Dim RmdPwr As Integer = 0
        ' The same ten counts for each history line, indexed by line number from 1, so at most
        ' 1001 history lines fit.
        Dim ModCmbn2(1001) As Integer
        Dim MultCmbn2(1001) As Integer
        Dim DivdCmbn2(1001) As Integer
        Dim DivsCmbn2(1001) As Integer
        Dim RmdCmbn2(1001) As Integer
        Dim ModPwr2(1001) As Integer
        Dim MultPwr2(1001) As Integer
        Dim DivdPwr2(1001) As Integer
        Dim DivsPwr2(1001) As Integer
        Dim RmdPwr2(1001) As Integer
        Dim COMBIN3(2000001) As Long
        Dim aw15 As Integer = 0
        Dim aw16 As Integer = 0
        Dim aw17 As Integer = 0
        Dim aw18 As Integer = 0
        Dim aw19 As Integer = 0
        Dim aw20 As Integer = 0
        Dim aw21 As Integer = 0
        Dim aw22 As Integer = 0
        Dim aw23 As Integer = 0
        ' aw3(1) to aw3(19) are 0/1 flags set by the digit-join and sum tests and cleared after
        ' each line.
        Dim aw3(20) As Integer
        ' SP9 to SP12 flag a number whose two digits add up to another drawn number.
        Dim SP9 As Integer = 0
        Dim SP10 As Integer = 0
        Dim SP11 As Integer = 0
        Dim SP12 As Integer = 0
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        SALoad = True
        ' DoEvents lets the form repaint and handle input while the constructor runs; the loops
        ' below do the same, so form events can fire mid-filter.
        My.Application.DoEvents()
        ' Only a first stage counts the lines of its input, with DbCount leaving the total in
        ' CountTotal. Later stages read lotto_filter{FilterNumber-1}.txt and take the count
        ' already shown in lblDT, which this filter lowers for every rejected line. A zero or
        ' negative FilterNumber takes the first branch and is then raised to 1.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength
        End If
        If FilterNumber > 1 Then
            FilterFile = $"lotto_filter{FilterNumber - 1}.txt"
            ' lblDT.Text is converted implicitly to Integer here, so it must hold a number.
            FileLength = frmSYDEDEX.lblDT.Text
        End If
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If
        My.Application.DoEvents()
        Next_File = False
        FilterFileSave = $"lotto_filter{FilterNumber}.txt"
        FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
        ' The save step appends, so the old output is removed first. Smart List runs and test-mode
        ' runs leave it in place.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Test_Mode = False Then
                If File.Exists(FileDel) = True Then
                    File.Delete(FileDel)
                End If
            End If
        End If
        ' Both test-mode logs are appended to once per line, so they are cleared before the run.
        If Test_Mode = True Then
            FileDel = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Filter22.txt"
            If File.Exists(FileDel) = True Then
                File.Delete(FileDel)
            End If
        End If
        If Test_Mode = True Then
            FileDel = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Failed/Filter22.txt"
            If File.Exists(FileDel) = True Then
                File.Delete(FileDel)
            End If
        End If
        ' Answer mode appends one score per line to this file, so it starts empty.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FileDel = My.Application.Info.DirectoryPath + "/Database/Answers/Filter22.txt"
            If File.Exists(FileDel) = True Then
                File.Delete(FileDel)
            End If
        End If

        frmSYDEDEX.lblFilterName.Text = "(Half or Double)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        My.Application.DoEvents()

        ' Results_a has FileLength + 1 slots and takes each kept line at the incremented
        ' ResultsSave. LastRes holds the raw history lines.
        Dim Results_a(FileLength) As String
        Dim LastRes(1001) As String
        Dim LN As Integer = 0

        ' Each history line holds five zero-padded two-digit numbers at columns 1, 4, 7, 10 and
        ' 13. For each number, nx8 gets the tens digit and ny8 the units digit. LN counts lines
        ' from 1 and must stay within 1001.
        Using sr8 As StreamReader = New StreamReader(My.Application.Info.DirectoryPath + "/Database/MM_Drawings_Compare.txt")
            While sr8.Peek >= 0
                LN = LN + 1
                LastRes(LN) = sr8.ReadLine()

                Dim n8(6) As String
                n8(5) = Mid(LastRes(LN), 13, 2)
                n8(4) = Mid(LastRes(LN), 10, 2)
                n8(3) = Mid(LastRes(LN), 7, 2)
                n8(2) = Mid(LastRes(LN), 4, 2)
                n8(1) = Mid(LastRes(LN), 1, 2)

                Dim nx8(6) As String
                nx8(5) = Mid(n8(5), 1, 1)
                nx8(4) = Mid(n8(4), 1, 1)
                nx8(3) = Mid(n8(3), 1, 1)
                nx8(2) = Mid(n8(2), 1, 1)
                nx8(1) = Mid(n8(1), 1, 1)

                Dim ny8(6) As String
                ny8(1) = Mid(n8(1), 2, 1)
                ny8(2) = Mid(n8(2), 2, 1)
                ny8(3) = Mid(n8(3), 2, 1)
                ny8(4) = Mid(n8(4), 2, 1)
                ny8(5) = Mid(n8(5), 2, 1)

                ' For each position x, the tens digit of number x is multiplied by the units digit
                ' of every number, and its units digit by every tens digit. A product counts when
                ' it equals any of the five numbers, in the bucket of the other operand's
                ' position. For example, with 02 first and 14 second, at x = 2 the product 1 × 2 =
                ' 2 equals 02, adding 1 to ModPwr2.
                x = 1
                Do
                    Dim sp1 As Double = Math.Abs(Val(nx8(x)) * Val(ny8(1)))
                    If sp1 = Val(n8(1)) OrElse sp1 = Val(n8(2)) OrElse sp1 = Val(n8(3)) OrElse sp1 = Val(n8(4)) OrElse sp1 = Val(n8(5)) Then : ModPwr2(LN) += 1 : End If
                    Dim sp2 As Double = Math.Abs(Val(nx8(x)) * Val(ny8(2)))
                    If sp2 = Val(n8(1)) OrElse sp2 = Val(n8(2)) OrElse sp2 = Val(n8(3)) OrElse sp2 = Val(n8(4)) OrElse sp2 = Val(n8(5)) Then : MultPwr2(LN) += 1 : End If
                    Dim sp3 As Double = Math.Abs(Val(nx8(x)) * Val(ny8(3)))
                    If sp3 = Val(n8(1)) OrElse sp3 = Val(n8(2)) OrElse sp3 = Val(n8(3)) OrElse sp3 = Val(n8(4)) OrElse sp3 = Val(n8(5)) Then : DivdPwr2(LN) += 1 : End If
                    Dim sp4 As Double = Math.Abs(Val(nx8(x)) * Val(ny8(4)))
                    If sp4 = Val(n8(1)) OrElse sp4 = Val(n8(2)) OrElse sp4 = Val(n8(3)) OrElse sp4 = Val(n8(4)) OrElse sp4 = Val(n8(5)) Then : DivsPwr2(LN) += 1 : End If
                    Dim sp5 As Double = Math.Abs(Val(nx8(x)) * Val(ny8(5)))
                    If sp5 = Val(n8(1)) OrElse sp5 = Val(n8(2)) OrElse sp5 = Val(n8(3)) OrElse sp5 = Val(n8(4)) OrElse sp5 = Val(n8(5)) Then : RmdPwr2(LN) += 1 : End If

                    Dim sp6 As Double = Math.Abs(Val(ny8(x)) * Val(nx8(1)))
                    If sp6 = Val(n8(1)) OrElse sp6 = Val(n8(2)) OrElse sp6 = Val(n8(3)) OrElse sp6 = Val(n8(4)) OrElse sp6 = Val(n8(5)) Then : ModPwr2(LN) += 1 : End If
                    Dim sp7 As Double = Math.Abs(Val(ny8(x)) * Val(nx8(2)))
                    If sp7 = Val(n8(1)) OrElse sp7 = Val(n8(2)) OrElse sp7 = Val(n8(3)) OrElse sp7 = Val(n8(4)) OrElse sp7 = Val(n8(5)) Then : MultPwr2(LN) += 1 : End If
                    Dim sp8 As Double = Math.Abs(Val(ny8(x)) * Val(nx8(3)))
                    If sp8 = Val(n8(1)) OrElse sp8 = Val(n8(2)) OrElse sp8 = Val(n8(3)) OrElse sp8 = Val(n8(4)) OrElse sp8 = Val(n8(5)) Then : DivdPwr2(LN) += 1 : End If
                    Dim sp9a As Double = Math.Abs(Val(ny8(x)) * Val(nx8(4)))
                    If sp9a = Val(n8(1)) OrElse sp9a = Val(n8(2)) OrElse sp9a = Val(n8(3)) OrElse sp9a = Val(n8(4)) OrElse sp9a = Val(n8(5)) Then : DivsPwr2(LN) += 1 : End If
                    Dim sp10a As Double = Math.Abs(Val(ny8(x)) * Val(nx8(5)))
                    If sp10a = Val(n8(1)) OrElse sp10a = Val(n8(2)) OrElse sp10a = Val(n8(3)) OrElse sp10a = Val(n8(4)) OrElse sp10a = Val(n8(5)) Then : RmdPwr2(LN) += 1 : End If


                    ' Tens digit x divided by the units digit of number k is compared with each of
                    ' the five tens digits, counting into bucket k. Val returns Double, so a zero
                    ' divisor gives Infinity or NaN rather than an error, and neither equals a
                    ' digit. Example: a tens digit of 2 over a units digit of 1 gives 2, which
                    ' counts once for every tens digit equal to 2.
                    If Math.Abs(Val(nx8(x)) / Val(ny8(1))) = Val(nx8(1)) Then : ModCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(1))) = Val(nx8(2)) Then : ModCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(1))) = Val(nx8(3)) Then : ModCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(1))) = Val(nx8(4)) Then : ModCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(1))) = Val(nx8(5)) Then : ModCmbn2(LN) += 1 : End If

                    If Math.Abs(Val(nx8(x)) / Val(ny8(2))) = Val(nx8(1)) Then : MultCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(2))) = Val(nx8(2)) Then : MultCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(2))) = Val(nx8(3)) Then : MultCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(2))) = Val(nx8(4)) Then : MultCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(2))) = Val(nx8(5)) Then : MultCmbn2(LN) += 1 : End If

                    If Math.Abs(Val(nx8(x)) / Val(ny8(3))) = Val(nx8(1)) Then : DivdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(3))) = Val(nx8(2)) Then : DivdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(3))) = Val(nx8(3)) Then : DivdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(3))) = Val(nx8(4)) Then : DivdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(3))) = Val(nx8(5)) Then : DivdCmbn2(LN) += 1 : End If

                    If Math.Abs(Val(nx8(x)) / Val(ny8(4))) = Val(nx8(1)) Then : DivsCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(4))) = Val(nx8(2)) Then : DivsCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(4))) = Val(nx8(3)) Then : DivsCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(4))) = Val(nx8(4)) Then : DivsCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(4))) = Val(nx8(5)) Then : DivsCmbn2(LN) += 1 : End If

                    If Math.Abs(Val(nx8(x)) / Val(ny8(5))) = Val(nx8(1)) Then : RmdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(5))) = Val(nx8(2)) Then : RmdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(5))) = Val(nx8(3)) Then : RmdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(5))) = Val(nx8(4)) Then : RmdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(nx8(x)) / Val(ny8(5))) = Val(nx8(5)) Then : RmdCmbn2(LN) += 1 : End If

                    ' Mirror of the block above: units digit x over the tens digit of number k,
                    ' compared with each units digit. A number below 10 has tens digit 0, so it
                    ' never counts as a divisor here.
                    If Math.Abs(Val(ny8(x)) / Val(nx8(1))) = Val(ny8(1)) Then : ModCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(1))) = Val(ny8(2)) Then : ModCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(1))) = Val(ny8(3)) Then : ModCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(1))) = Val(ny8(4)) Then : ModCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(1))) = Val(ny8(5)) Then : ModCmbn2(LN) += 1 : End If

                    If Math.Abs(Val(ny8(x)) / Val(nx8(2))) = Val(ny8(1)) Then : MultCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(2))) = Val(ny8(2)) Then : MultCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(2))) = Val(ny8(3)) Then : MultCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(2))) = Val(ny8(4)) Then : MultCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(2))) = Val(ny8(5)) Then : MultCmbn2(LN) += 1 : End If

                    If Math.Abs(Val(ny8(x)) / Val(nx8(3))) = Val(ny8(1)) Then : DivdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(3))) = Val(ny8(2)) Then : DivdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(3))) = Val(ny8(3)) Then : DivdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(3))) = Val(ny8(4)) Then : DivdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(3))) = Val(ny8(5)) Then : DivdCmbn2(LN) += 1 : End If

                    If Math.Abs(Val(ny8(x)) / Val(nx8(4))) = Val(ny8(1)) Then : DivsCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(4))) = Val(ny8(2)) Then : DivsCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(4))) = Val(ny8(3)) Then : DivsCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(4))) = Val(ny8(4)) Then : DivsCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(4))) = Val(ny8(5)) Then : DivsCmbn2(LN) += 1 : End If

                    If Math.Abs(Val(ny8(x)) / Val(nx8(5))) = Val(ny8(1)) Then : RmdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(5))) = Val(ny8(2)) Then : RmdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(5))) = Val(ny8(3)) Then : RmdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(5))) = Val(ny8(4)) Then : RmdCmbn2(LN) += 1 : End If
                    If Math.Abs(Val(ny8(x)) / Val(nx8(5))) = Val(ny8(5)) Then : RmdCmbn2(LN) += 1 : End If
                    x += 1
                Loop While x <= 5

                COMBIN3(LN) = ModPwr2(LN) & MultPwr2(LN) & DivdPwr2(LN) & DivsPwr2(LN) & RmdPwr2(LN) & _
                    ModCmbn2(LN) & MultCmbn2(LN) & DivdCmbn2(LN) & DivsCmbn2(LN) & RmdCmbn2(LN)

                ' DoEvents after every history line keeps the form responsive during the read.
                My.Application.DoEvents()
            End While
        End Using
        Dim Result(FileLength) As String
        Dim Results As Integer = 0
        ' Test mode always reads the fixed test list, whatever file was chosen above.
        If Test_Mode = True Then
            FilterFile = "Smart_List--(Test).txt"
        End If

        Using sr As StreamReader = New StreamReader(My.Application.Info.DirectoryPath + "/Database/Filters/" + FilterFile)

            While sr.Peek >= 0
                ' In test mode, Last15 and Last15SecondPass run before each line is read, and both
                ' test counters advance once per line.
                If Test_Mode = True Then
                    TestModeiCount = TestModeiCount + 1
                    TestModeiCount_T = TestModeiCount_T + 1
                    Dim Last15Singles As New Last15
                    Call Last15Singles.Last15WithSingles()
                    Dim Last15Second As New Last15SecondPass
                    Call Last15Second.Last15WithSingles_Second_Pass()
                End If
                ' Results numbers the input lines from 1 and also drives the progress bar. Result
                ' stores every line, so the input must not hold more than FileLength lines.
                Results = Results + 1
                Result(Results) = sr.ReadLine()
                Dim n As String() = New String(7) {}
                ' Candidate lines hold six two-digit numbers at columns 1, 4, 7, 10, 13 and 16.
                ' Only the first five take part in the tests; the sixth is carried into the saved
                ' line.
                n(6) = Mid(Result(Results), 16, 2)
                n(5) = Mid(Result(Results), 13, 2)
                n(4) = Mid(Result(Results), 10, 2)
                n(3) = Mid(Result(Results), 7, 2)
                n(2) = Mid(Result(Results), 4, 2)
                n(1) = Mid(Result(Results), 1, 2)

                Dim nx As String() = New String(7) {}
                nx(6) = Mid(n(6), 1, 1)
                nx(5) = Mid(n(5), 1, 1)
                nx(4) = Mid(n(4), 1, 1)
                nx(3) = Mid(n(3), 1, 1)
                nx(2) = Mid(n(2), 1, 1)
                nx(1) = Mid(n(1), 1, 1)

                Dim ny As String() = New String(7) {}
                ny(1) = Mid(n(1), 2, 1)
                ny(2) = Mid(n(2), 2, 1)
                ny(3) = Mid(n(3), 2, 1)
                ny(4) = Mid(n(4), 2, 1)
                ny(5) = Mid(n(5), 2, 1)
                ny(6) = Mid(n(6), 2, 1)
                x = 1
                Do
                    ' As for the history lines, a product counts when it equals any of the five
                    ' numbers.
                    Dim cp1 As Double = Math.Abs(Val(nx(x)) * Val(ny(1)))
                    If cp1 = Val(n(1)) OrElse cp1 = Val(n(2)) OrElse cp1 = Val(n(3)) OrElse cp1 = Val(n(4)) OrElse cp1 = Val(n(5)) Then : ModPwr += 1 : End If
                    Dim cp2 As Double = Math.Abs(Val(nx(x)) * Val(ny(2)))
                    If cp2 = Val(n(1)) OrElse cp2 = Val(n(2)) OrElse cp2 = Val(n(3)) OrElse cp2 = Val(n(4)) OrElse cp2 = Val(n(5)) Then : MultPwr += 1 : End If
                    Dim cp3 As Double = Math.Abs(Val(nx(x)) * Val(ny(3)))
                    If cp3 = Val(n(1)) OrElse cp3 = Val(n(2)) OrElse cp3 = Val(n(3)) OrElse cp3 = Val(n(4)) OrElse cp3 = Val(n(5)) Then : DivdPwr += 1 : End If
                    Dim cp4 As Double = Math.Abs(Val(nx(x)) * Val(ny(4)))
                    If cp4 = Val(n(1)) OrElse cp4 = Val(n(2)) OrElse cp4 = Val(n(3)) OrElse cp4 = Val(n(4)) OrElse cp4 = Val(n(5)) Then : DivsPwr += 1 : End If
                    Dim cp5 As Double = Math.Abs(Val(nx(x)) * Val(ny(5)))
                    If cp5 = Val(n(1)) OrElse cp5 = Val(n(2)) OrElse cp5 = Val(n(3)) OrElse cp5 = Val(n(4)) OrElse cp5 = Val(n(5)) Then : RmdPwr += 1 : End If

                    ' Second half of the products: units digit x times each tens digit, bucketed
                    ' by that tens digit's position.
                    Dim cp6 As Double = Math.Abs(Val(ny(x)) * Val(nx(1)))
                    If cp6 = Val(n(1)) OrElse cp6 = Val(n(2)) OrElse cp6 = Val(n(3)) OrElse cp6 = Val(n(4)) OrElse cp6 = Val(n(5)) Then : ModPwr += 1 : End If
                    Dim cp7 As Double = Math.Abs(Val(ny(x)) * Val(nx(2)))
                    If cp7 = Val(n(1)) OrElse cp7 = Val(n(2)) OrElse cp7 = Val(n(3)) OrElse cp7 = Val(n(4)) OrElse cp7 = Val(n(5)) Then : MultPwr += 1 : End If
                    Dim cp8 As Double = Math.Abs(Val(ny(x)) * Val(nx(3)))
                    If cp8 = Val(n(1)) OrElse cp8 = Val(n(2)) OrElse cp8 = Val(n(3)) OrElse cp8 = Val(n(4)) OrElse cp8 = Val(n(5)) Then : DivdPwr += 1 : End If
                    Dim cp9 As Double = Math.Abs(Val(ny(x)) * Val(nx(4)))
                    If cp9 = Val(n(1)) OrElse cp9 = Val(n(2)) OrElse cp9 = Val(n(3)) OrElse cp9 = Val(n(4)) OrElse cp9 = Val(n(5)) Then : DivsPwr += 1 : End If
                    Dim cp10 As Double = Math.Abs(Val(ny(x)) * Val(nx(5)))
                    If cp10 = Val(n(1)) OrElse cp10 = Val(n(2)) OrElse cp10 = Val(n(3)) OrElse cp10 = Val(n(4)) OrElse cp10 = Val(n(5)) Then : RmdPwr += 1 : End If

                    ' Dividing a digit by d gives back the digit only when d is 1, or when the
                    ' dividend is 0 and d is not 0. So these counts mostly track units digits
                    ' equal to 1. DivsCmbn, which is compared with the history lines below, is
                    ' counted as there: the quotient against each of the five digits.
                    If Math.Abs(Val(nx(x)) / Val(ny(1))) = Val(nx(x)) Then : ModCmbn += 1 : End If
                    If Math.Abs(Val(nx(x)) / Val(ny(2))) = Val(nx(x)) Then : MultCmbn += 1 : End If
                    If Math.Abs(Val(nx(x)) / Val(ny(3))) = Val(nx(x)) Then : DivdCmbn += 1 : End If
                    If Math.Abs(Val(nx(x)) / Val(ny(4))) = Val(nx(1)) Then : DivsCmbn += 1 : End If
                    If Math.Abs(Val(nx(x)) / Val(ny(4))) = Val(nx(2)) Then : DivsCmbn += 1 : End If
                    If Math.Abs(Val(nx(x)) / Val(ny(4))) = Val(nx(3)) Then : DivsCmbn += 1 : End If
                    If Math.Abs(Val(nx(x)) / Val(ny(4))) = Val(nx(4)) Then : DivsCmbn += 1 : End If
                    If Math.Abs(Val(nx(x)) / Val(ny(4))) = Val(nx(5)) Then : DivsCmbn += 1 : End If
                    If Math.Abs(Val(nx(x)) / Val(ny(5))) = Val(nx(x)) Then : RmdCmbn += 1 : End If

                    If Math.Abs(Val(ny(x)) / Val(nx(1))) = Val(ny(x)) Then : ModCmbn += 1 : End If
                    If Math.Abs(Val(ny(x)) / Val(nx(2))) = Val(ny(x)) Then : MultCmbn += 1 : End If
                    If Math.Abs(Val(ny(x)) / Val(nx(3))) = Val(ny(x)) Then : DivdCmbn += 1 : End If
                    If Math.Abs(Val(ny(x)) / Val(nx(4))) = Val(ny(1)) Then : DivsCmbn += 1 : End If
                    If Math.Abs(Val(ny(x)) / Val(nx(4))) = Val(ny(2)) Then : DivsCmbn += 1 : End If
                    If Math.Abs(Val(ny(x)) / Val(nx(4))) = Val(ny(3)) Then : DivsCmbn += 1 : End If
                    If Math.Abs(Val(ny(x)) / Val(nx(4))) = Val(ny(4)) Then : DivsCmbn += 1 : End If
                    If Math.Abs(Val(ny(x)) / Val(nx(4))) = Val(ny(5)) Then : DivsCmbn += 1 : End If
                    If Math.Abs(Val(ny(x)) / Val(nx(5))) = Val(ny(x)) Then : RmdCmbn += 1 : End If

                    ' aw16 is set when half of BothLastA(5), passed through MdlRoundUp.RoundUp,
                    ' equals number x; aw17 does the same with half of the third number. Being
                    ' inside the x loop, a match with any of the five numbers sets the flag.
                    If MdlRoundUp.RoundUp(Math.Abs((Val(BothLastA(5)) / 2)), 1) = Val(n(x)) Then : aw16 = 1 : End If
                    If MdlRoundUp.RoundUp(Math.Abs((Val(n(3)) / 2)), 1) = Val(n(x)) Then : aw17 = 1 : End If
                    x += 1
                Loop While x <= 5
                Dim sp4 As Integer = (Val(ModCmbn) + Val(MultCmbn) + Val(DivdCmbn) + Val(DivsCmbn) + Val(RmdCmbn))
                Dim sp2 As Integer = (Val(ModPwr) + Val(MultPwr) + Val(DivdPwr) + Val(DivsPwr) + Val(RmdPwr))
                Dim sp5 As Long = ModPwr & MultPwr & DivdPwr & DivsPwr & RmdPwr & _
                    ModCmbn & MultCmbn & DivdCmbn & DivsCmbn & RmdCmbn
                ' Compares this line's counts with the first 30 history lines. A flag is set when
                ' the candidate's count is at least the history count on any one of them. Slots
                ' the history read never filled hold 0, so with fewer than 30 history lines every
                ' flag is set. Of the quotient counts, only DivsCmbn is compared.
                x = 1
                Do
                    If ModPwr >= ModPwr2(x) Then : aw19 = 1 : End If
                    If MultPwr >= MultPwr2(x) Then : aw20 = 1 : End If
                    If DivdPwr >= DivdPwr2(x) Then : aw21 = 1 : End If
                    If DivsPwr >= DivsPwr2(x) Then : aw22 = 1 : End If
                    If RmdPwr >= RmdPwr2(x) Then : aw23 = 1 : End If
                    If DivsCmbn >= DivsCmbn2(x) Then : aw18 = 1 : End If
                    x += 1
                Loop While x <= 30

                ' sp7 joins the first number's units digit and tens digit, reversing it: 17 gives
                ' 71, and aw3(1) is set if any of numbers 2 to 5 equals 71. sp8 joins
                ' SecondLastA(x) and FirstLastA(x) as digits and is checked against number x, for
                ' x from 2 to 5.
                y = 2
                Do
                    x = 2
                    Do
                        Dim sp7 As Double = Val(ny(1)) & Val(nx(1))
                        If sp7 = Val(n(y)) Then : aw3(1) = 1 : End If
                        Dim sp8 As Double = Val(SecondLastA(x)) & Val(FirstLastA(x))
                        If sp8 = Val(n(x)) Then : aw3(2) = 1 : End If
                        x += 1
                    Loop While x <= 5
                    y += 1
                Loop Until y > 5

                ' Sum tests over all five positions. aw3(3) is set when the fifth number's digits
                ' add to any number; for example, 25 gives 7, which matches 07. aw3(4) and aw3(6)
                ' use sums of FirstLastA and SecondLastA. aw3(5) is set when the fifth units digit
                ' plus tens digit x equals number x.
                x = 1
                Do
                    If Val(nx(5)) + Val(ny(5)) = Val(n(x)) Then : aw3(3) = 1 : End If
                    If Val(FirstLastA(5)) + Val(SecondLastA(5)) = Val(n(x)) Then : aw3(4) = 1 : End If
                    If Val(ny(5)) + Val(nx(x)) = Val(n(x)) Then : aw3(5) = 1 : End If
                    If Val(FirstLastA(5)) + Val(FirstLastA(4)) + Val(FirstLastA(3)) + Val(FirstLastA(2)) + Val(FirstLastA(1)) + Val(SecondLastA(5)) + _
                    Val(SecondLastA(4)) + Val(SecondLastA(3)) + Val(SecondLastA(2)) + Val(SecondLastA(1)) = Val(n(x)) Then : aw3(6) = 1 : End If
                    x += 1
                Loop Until x > 5

                ' sp12a is checked against numbers 1, 2, 3 and 5, but not 4.
                Dim sp12a As Double = Val(FirstLastA(1)) + Val(SecondLastA(1)) + Val(BothLastA(2))
                If sp12a = Val(n(1)) OrElse sp12a = Val(n(2)) OrElse sp12a = Val(n(3)) OrElse sp12a = Val(n(5)) Then : aw3(7) = 1 : End If
                ' Each FirstLastA pair sum is tested against numbers 2 to 5 with a separate flag,
                ' so one pair can set up to four flags.
                If Val(FirstLastA(1)) + Val(FirstLastA(2)) = Val(n(2)) Then : aw3(8) = 1 : End If
                If Val(FirstLastA(1)) + Val(FirstLastA(2)) = Val(n(3)) Then : aw3(9) = 1 : End If
                If Val(FirstLastA(1)) + Val(FirstLastA(2)) = Val(n(4)) Then : aw3(10) = 1 : End If
                If Val(FirstLastA(1)) + Val(FirstLastA(2)) = Val(n(5)) Then : aw3(11) = 1 : End If
                If Val(FirstLastA(1)) + Val(FirstLastA(4)) = Val(n(2)) Then : aw3(12) = 1 : End If
                If Val(FirstLastA(1)) + Val(FirstLastA(4)) = Val(n(3)) Then : aw3(13) = 1 : End If
                If Val(FirstLastA(1)) + Val(FirstLastA(4)) = Val(n(4)) Then : aw3(14) = 1 : End If
                If Val(FirstLastA(1)) + Val(FirstLastA(4)) = Val(n(5)) Then : aw3(15) = 1 : End If
                ' aw3(16) is tested only when the sum is not 6; aw3(17) to aw3(19) use the same
                ' sum without that limit.
                If Val(FirstLastA(1)) + Val(FirstLastA(5)) <> 6 Then
                    If Val(FirstLastA(1)) + Val(FirstLastA(5)) = Val(n(2)) Then : aw3(16) = 1 : End If
                End If
                If Val(FirstLastA(1)) + Val(FirstLastA(5)) = Val(n(3)) Then : aw3(17) = 1 : End If
                If Val(FirstLastA(1)) + Val(FirstLastA(5)) = Val(n(4)) Then : aw3(18) = 1 : End If
                If Val(FirstLastA(1)) + Val(FirstLastA(5)) = Val(n(5)) Then : aw3(19) = 1 : End If

                ' Digit-sum tests. The fourth number is also compared with itself, so any fourth
                ' number below 10, such as 07 (0 + 7 = 7), sets SP11. The first, second and fifth
                ' numbers are not compared with themselves.
                Dim sp13 As Double = Val(nx(1)) + Val(ny(1))
                If sp13 = Val(n(2)) OrElse sp13 = Val(n(3)) OrElse sp13 = Val(n(4)) OrElse sp13 = Val(n(5)) Then : SP9 = 1 : End If
                Dim sp14 As Double = Val(nx(2)) + Val(ny(2))
                If sp14 = Val(n(1)) OrElse sp14 = Val(n(3)) OrElse sp14 = Val(n(4)) OrElse sp14 = Val(n(5)) Then : SP10 = 1 : End If
                Dim sp16 As Double = Val(nx(4)) + Val(ny(4))
                If sp16 = Val(n(1)) OrElse sp16 = Val(n(3)) OrElse sp16 = Val(n(4)) Then : SP11 = 1 : End If
                Dim sp17 As Double = Val(nx(5)) + Val(ny(5))
                If sp17 = Val(n(1)) OrElse sp17 = Val(n(3)) OrElse sp17 = Val(n(4)) Then : SP12 = 1 : End If

                ' Each Save1 slot is True when its condition passes, and the score is the count of
                ' True slots out of 42. The first six pass when their flag was set. The next ten
                ' pass when a count is at or below a fixed limit. The rest pass when their flag
                ' stayed 0 or is at most 1.
                Save1(1) = aw19 = 1
                Save1(2) = aw20 = 1
                Save1(3) = aw21 = 1
                Save1(4) = aw22 = 1
                Save1(5) = aw23 = 1
                Save1(6) = aw18 = 1
                Save1(7) = ModPwr <= 3
                Save1(8) = MultPwr <= 5
                Save1(9) = DivdPwr <= 4
                Save1(10) = DivsPwr <= 4
                Save1(11) = RmdPwr <= 5
                Save1(12) = ModCmbn <= 11
                Save1(13) = MultCmbn <= 11
                Save1(14) = DivdCmbn <= 12
                Save1(15) = DivsCmbn <= 6
                Save1(16) = RmdCmbn <= 8
                Save1(17) = aw15 = 0
                Save1(18) = aw16 = 0
                Save1(19) = aw17 = 0
                Save1(20) = SP9 = 0
                Save1(21) = SP10 = 0
                Save1(22) = SP11 = 0
                Save1(23) = SP12 = 0
                Save1(24) = aw3(1) = 0
                Save1(25) = aw3(2) = 0
                Save1(26) = aw3(3) = 0
                Save1(27) = aw3(4) = 0
                Save1(28) = aw3(5) <= 1
                Save1(29) = aw3(6) <= 1
                Save1(30) = aw3(7) = 0
                Save1(31) = aw3(8) = 0
                Save1(32) = aw3(9) = 0
                Save1(33) = aw3(10) = 0
                Save1(34) = aw3(11) = 0
                Save1(35) = aw3(12) = 0
                Save1(36) = aw3(13) = 0
                Save1(37) = aw3(14) = 0
                Save1(38) = aw3(15) = 0
                Save1(39) = aw3(16) = 0
                Save1(40) = aw3(17) = 0
                Save1(41) = aw3(18) = 0
                Save1(42) = aw3(19) = 0
                x = 1
                Do
                    ' Adds one per passing slot, so 30 passing slots give 30. Skip_Total is zeroed
                    ' after each line rather than here, so the first line starts from its value on
                    ' entry.
                    If Save1(x) = True Then : Skip_Total += 1 : End If
                    x += 1
                Loop Until x > 42
                ' Answer mode appends every line's score, one per row, whether or not the line is
                ' kept.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim StkC1 As String = My.Application.Info.DirectoryPath + "/Database/Answers/Filter22.txt"
                    Dim sw1 As StreamWriter
                    sw1 = New StreamWriter(StkC1, True)
                    sw1.Write(CStr(Skip_Total) + " " + vbNewLine)
                    sw1.Close()
                End If
                FilterN(22) = x
                ' Test mode logs the score with the index of each failing slot to the Failed file,
                ' then the score with the five numbers to the main test log.
                If Test_Mode = True Then
                    x = 1
                    Do
                        If Save1(x) = False Then
                            Dim StkC1 As String = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Failed/Filter22.txt"
                            Dim sw1 As StreamWriter
                            sw1 = New StreamWriter(StkC1, True)
                            Using sw1
                                sw1.Write(CStr(Skip_Total) + " " + CStr(x) + vbNewLine)
                                sw1.Close()
                            End Using
                        End If
                        x += 1
                    Loop Until x > 42

                    Dim StkC2 As String = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Filter22.txt"
                    Dim sw2 As StreamWriter
                    sw2 = New StreamWriter(StkC2, True)
                    sw2.Write(CStr(Skip_Total) + "   " + n(1) + " " + n(2) + " " + n(3) + " " + n(4) + " " + n(5) + vbNewLine)
                    sw2.Close()
                    My.Application.DoEvents()
                End If
                ' With AutoSetA off in Smart List mode, a message box shows the score for every
                ' line and blocks until dismissed. Otherwise the score goes to SATM(22) and ASAF
                ' is raised.
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else
                    SATM(22) = CStr(Skip_Total)
                    ASAF = True
                End If
                ' A line is kept when its score lies in the inclusive range typed into sAF22 and
                ' sAF22b; CInt fails if either box does not hold a number. Kept lines are rebuilt
                ' from the six fields with single spaces. Each rejected line lowers lblDT by one,
                ' so it ends at the number of lines kept.
                If Skip_Total >= CInt(SetAnswers.sAF22.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF22b.Text) Then
                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match"
                    ResultsSave = ResultsSave + 1
                    Results_a(ResultsSave) = $"{n(1)} {n(2)} {n(3)} {n(4)} {n(5)} {n(6)}"
                    With frmSYDEDEX
                        .Ft += 1
                        .lblFT.Text = .Ft
                    End With
                Else
                    Fnm = Fnm + 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        .lblDT.Text = CInt(.lblDT.Text) - 1
                    End With
                End If
                ' All per-line counters and flags only grow or get set, so they must be zeroed
                ' here before the next line. Assigning Nothing sets each Save1 slot back to False.
                ModPwr = 0
                MultPwr = 0
                DivdPwr = 0
                DivsPwr = 0
                RmdPwr = 0
                ModCmbn = 0
                MultCmbn = 0
                DivdCmbn = 0
                DivsCmbn = 0
                RmdCmbn = 0
                aw15 = 0
                Skip_Total = 0
                Skip_Total_TM = 0
                aw16 = 0
                aw17 = 0
                aw18 = 0
                aw19 = 0
                aw20 = 0
                aw21 = 0
                aw22 = 0
                aw23 = 0
                For x = 1 To 19
                    aw3(x) = 0
                Next
                SP9 = 0
                SP10 = 0
                SP11 = 0
                SP12 = 0
                For x = 1 To 42
                    Save1(x) = Nothing
                Next
                ' The form refreshes only every 60 lines: the progress bar from Results, the
                ' current line's numbers, and the remaining time from Remain_Time via SecsHhmmss.
                SavePlace = SavePlace + 1
                If SavePlace >= 60 Then
                    With frmSYDEDEX.PBarMain
                        .Maximum = FileLength
                        .Minimum = 0
                        .Value = Results
                        My.Application.DoEvents()
                    End With
                    With frmSYDEDEX
                        .lblB1.Text = n(1)
                        .lblB2.Text = n(2)
                        .lblB3.Text = n(3)
                        .lblB4.Text = n(4)
                        .lblB5.Text = n(5)
                        .lblB6.Text = n(6)
                    End With
                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " + SecsHhmmss(Remain_Time)
                End If
            End While
        End Using
        ' Kept lines are appended to the output in one pass after the input is closed. Smart List
        ' runs and test-mode runs write nothing.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
                frmSYDEDEX.Label5.Text = "Saving Results..."
                Dim sw As StreamWriter
                sw = New StreamWriter(mdlPublic.Path + FilterFileSave, True)

                For x = 1 To ResultsSave
                    sw.WriteLine(Results_a(x))

                    With frmSYDEDEX.PBarMain
                        .Maximum = ResultsSave
                        .Minimum = 0
                        .Value = x
                    End With
                    ' Each slot is released once it is written.
                    Results_a(x) = Nothing
                    My.Application.DoEvents()
                Next
                sw.Close()
            End If
        End If
        ' Done after saving, so the next stage reads lotto_filter{FilterNumber-1}.txt, which is
        ' the file just written. With no line kept, the next stage reads this stage's input again,
        ' so lblDT goes back to that input's line count.
        If Next_File = True Then : FilterNumber = FilterNumber + 1 : Else : frmSYDEDEX.lblDT.Text = FileLength : End If
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        ' Erase drops the references to the large local arrays before control goes back to the
        ' form.
        Erase ModCmbn2
        Erase MultCmbn2
        Erase DivdCmbn2
        Erase DivsCmbn2
        Erase RmdCmbn2
        Erase ModPwr2
        Erase MultPwr2
        Erase DivdPwr2
        Erase DivsPwr2
        Erase RmdPwr2
        Erase aw3
        Erase LastRes
        Erase Result
        Erase Results_a
        My.Application.DoEvents()
        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Calls the form's CmdStartm_Click_1 handler directly, as if its button had been
            ' clicked, with no sender.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With
    End Sub
'-----------------
' END Filter22
'-----------------
End Class
End Namespace
