' Runs one stage of a chained filter over number combinations, entirely inside the constructor.
' Each line of the input file holds six two-digit numbers; every line is scored against 17 checks,
' and it is kept when its count of passed checks falls inside the range typed into
' SetAnswers.sAF13 and sAF13b. Stage 1 counts the database lines itself, while a later stage reads
' the previous stage's output and takes its line count from lblDT, which each rejected line
' lowers. Kept lines are written to lotto_filter{FilterNumber}.txt, FilterNumber advances only if
' something was kept, and the form's start handler is then called to go on.
Imports System.Data.OleDb
Imports System.IO
Imports EvriDor.GetFilterFile
Imports System.Timers

Namespace Filters
Public Class Filter13

    ''' <summary>
    ''' Creating a Filter13 does all the work: it reads and writes files and drives the form's
    ''' labels and progress bar before it returns.
    ''' </summary>
    Sub New()

        FilterFile = GetFilterFile.GetFilterFileName(FilterFile)

        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If

        ' This test comes after the smart-list one, so if both boxes are checked the CA file and
        ' stage 1 win.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt" 'CA)
            FilterNumber = 1
        End If

        Dim CheckFired(100) As Integer
        Dim FirstLastDiff(6) As Integer
        Dim SecondLastDiff(6) As Integer
        TestModeiCount = 1
        TestModeiCount_T = 1
        Start_Total = 0
        SALoad = True

        If FilterNumber <= 1 Then

            frmSYDEDEX.Label5.Text = "Loading Database..."
            Application.DoEvents()

            ' DbCount is expected to leave the line count in CountTotal, which sizes the arrays
            ' below.
            DbCount(FilterFile)

            FileLength = CInt(CountTotal)
            frmSYDEDEX.lblDT.Text = FileLength

        End If

        If FilterNumber > 1 Then
            ' For example, FilterNumber 3 reads lotto_filter2.txt, the output of stage 2, and its
            ' size is the remaining count left in lblDT.
            FilterFile = String.Format("lotto_filter{0}.txt", FilterNumber - 1)
            FileLength = frmSYDEDEX.lblDT.Text
        End If

        ' A value below 1 was counted above as stage 1, and the clamp makes it save as stage 1.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If

        Application.DoEvents()

        Next_File = False
        FilterFileSave = String.Format("lotto_filter{0}.txt", FilterNumber)
        FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)

        ' The stage's output file is removed first because the save step appends to it.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked AndAlso Not Test_Mode Then
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If

        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter13.txt"

            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If

        End If

        If Test_Mode Then

            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter13.txt"

            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If

        End If

        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then

            FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter13.txt"

            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If

        frmSYDEDEX.lblFilterName.Text = "(Last And 10)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"

        ' Both arrays are filled from index 1, so the input must hold no more than FileLength
        ' lines.
        Dim DBArray(FileLength) As String
        Dim SaveArray(FileLength) As String
        Dim DBi As Integer = 0

        ' In test mode GetFilterFileName already chose this list and stage 1, so FileLength is its
        ' own count.
        If Test_Mode Then
            FilterFile = "Smart_List--(Test).txt"
        End If

        Using objReader As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)

        Do While objReader.Peek() >= 0

            ' In test mode both Last15 passes run once for each line, before that line is read.
            If Test_Mode Then
                TestModeiCount += 1
                TestModeiCount_T += 1

                Dim L15 As New Last15

                L15.Last15WithSingles()

                Dim L15SP As New Last15SecondPass

                L15SP.Last15WithSingles_Second_Pass()
            End If

            DBi += 1
            DBArray(DBi) = objReader.ReadLine()

            Dim AA(7) As String
            ' Fields start every three characters, so a line such as 03 11 22 29 38 05 gives AA(1)
            ' = 03 up to AA(6) = 05.
            AA(6) = Mid(DBArray(DBi), 16, 2)
            AA(5) = Mid(DBArray(DBi), 13, 2)
            AA(4) = Mid(DBArray(DBi), 10, 2)
            AA(3) = Mid(DBArray(DBi), 7, 2)
            AA(2) = Mid(DBArray(DBi), 4, 2)
            AA(1) = Mid(DBArray(DBi), 1, 2)
            Dim AAF(7) As String
            AAF(1) = Mid(AA(1), 1, 1)
            AAF(2) = Mid(AA(2), 1, 1)
            AAF(3) = Mid(AA(3), 1, 1)
            AAF(4) = Mid(AA(4), 1, 1)
            AAF(5) = Mid(AA(5), 1, 1)
            Dim AAL(7) As String
            AAL(1) = Mid(AA(1), 2, 1)
            AAL(2) = Mid(AA(2), 2, 1)
            AAL(3) = Mid(AA(3), 2, 1)
            AAL(4) = Mid(AA(4), 2, 1)
            AAL(5) = Mid(AA(5), 2, 1)
            FirstLastDiff(5) = (Math.Abs(Val(FirstLastA(5))) - Val(FirstLastA(10)))
            SecondLastDiff(5) = (Math.Abs(Val(SecondLastA(5))) - Val(SecondLastA(10)))
            FirstLastDiff(4) = (Math.Abs(Val(FirstLastA(4))) - Val(FirstLastA(9)))
            SecondLastDiff(4) = (Math.Abs(Val(SecondLastA(4))) - Val(SecondLastA(9)))
            FirstLastDiff(3) = (Math.Abs(Val(FirstLastA(3))) - Val(FirstLastA(8)))
            SecondLastDiff(3) = (Math.Abs(Val(SecondLastA(3))) - Val(SecondLastA(8)))
            FirstLastDiff(2) = (Math.Abs(Val(FirstLastA(7))) - Val(FirstLastA(2)))
            SecondLastDiff(2) = (Math.Abs(Val(SecondLastA(2))) - Val(SecondLastA(7)))
            FirstLastDiff(1) = (Math.Abs(Val(FirstLastA(1))) - Val(FirstLastA(6)))
            SecondLastDiff(1) = (Math.Abs(Val(SecondLastA(1))) - Val(SecondLastA(6)))

            ' With x running from 1 to 5, checks 1, 3, 4 and 10 fire when their value equals any
            ' one of the first five numbers.
            x = 1
            Do
                'Calculation
                If Val(AA(1)) <> 15 AndAlso Val(AA(1)) <> 17 Then
                    'Main calc
                    If Math.Abs(Val(BothLastA(4)) - Val(BothLastA(3)) + 10) <> 12 Then
                        ' For example, BothLastA(4) = 25 and BothLastA(3) = 20 give |25 - 20 + 10|
                        ' = 15, so check 1 fires if 15 is among the five numbers, unless the first
                        ' number is 15 or 17.
                        If Math.Abs(Val(BothLastA(4)) - Val(BothLastA(3)) + 10) = Val(AA(x)) Then
                            CheckFired(1) = 1
                        End If
                    End If
                End If
                ' For 03 11 22 29 38, 22 + 29 = 51 is not among the five, so check 3 stays clear.
                If Val(AA(3)) + Val(AA(4)) = Val(AA(x)) Then
                    CheckFired(3) = 1
                End If
                If Val(AA(4)) + Val(AA(5)) = Val(AA(x)) Then
                    CheckFired(4) = 1
                End If
                ' Check 5 fires only when the fourth number is 0, and check 8 only when the first
                ' is 0.
                If Val(AA(1)) + Val(AA(4)) = Val(AA(1)) Then
                    CheckFired(5) = 1
                End If
                If Val(AA(1)) + Val(AA(4)) = Val(AA(2)) Then
                    CheckFired(6) = 1
                End If
                If Val(AA(1)) + Val(AA(4)) = Val(AA(3)) Then
                    CheckFired(7) = 1
                End If
                If Val(AA(1)) + Val(AA(4)) = Val(AA(4)) Then
                    CheckFired(8) = 1
                End If

                If Val(AA(2)) <> 10 AndAlso Val(AA(2)) <> 18 AndAlso Val(AA(2)) <> 26 Then
                    If Val(BothLastA(2)) + Val(BothLastA(3)) = Val(AA(x)) Then
                        CheckFired(10) = 1
                    End If
                End If
                ' Checks 11 to 13 compare one fixed sum against the first, third and fifth numbers
                ' only.
                If Val(BothLastA(3)) + Val(BothLast_PBA(2)) = Val(AA(1)) Then
                    CheckFired(11) = 1
                End If
                If Val(BothLastA(3)) + Val(BothLast_PBA(2)) = Val(AA(3)) Then
                    CheckFired(12) = 1
                End If
                If Val(BothLastA(3)) + Val(BothLast_PBA(2)) = Val(AA(5)) Then
                    CheckFired(13) = 1
                End If

                x += 1
            Loop Until x > 5
            'If the "units" add sum to 11 then add checks (For Remove)
            If Math.Abs(Val(AAF(5)) + Val(AAL(5))) = 11 Then
                If Val(AA(2)) = 11 Then
                    'filter 120
                    CheckFired(14) = 1
                End If
                If Val(AA(3)) = 11 Then
                    'filter 120
                    CheckFired(15) = 1
                End If
                If Val(AA(4)) = 11 Then
                    'filter 120
                    CheckFired(16) = 1
                End If
                If Val(AA(5)) = 11 Then
                    'filter 120
                    CheckFired(17) = 1
                End If
            End If

            ' Save1(n) is True when check n did not fire, so Skip_Total counts the checks a
            ' combination passed, from 0 to 17. CheckFired(2) and CheckFired(9) are never set here, so
            ' those two always count as passed.
            Save1(1) = If(CheckFired(1) = 0, True, False)
            Save1(2) = If(CheckFired(2) = 0, True, False)
            Save1(3) = If(CheckFired(3) = 0, True, False)
            Save1(4) = If(CheckFired(4) = 0, True, False)
            Save1(5) = If(CheckFired(5) = 0, True, False)
            Save1(6) = If(CheckFired(6) = 0, True, False)
            Save1(7) = If(CheckFired(7) = 0, True, False)
            Save1(8) = If(CheckFired(8) = 0, True, False)
            Save1(9) = If(CheckFired(9) = 0, True, False)
            Save1(10) = If(CheckFired(10) = 0, True, False)
            Save1(11) = If(CheckFired(11) = 0, True, False)
            Save1(12) = If(CheckFired(12) = 0, True, False)
            Save1(13) = If(CheckFired(13) = 0, True, False)
            Save1(14) = If(CheckFired(14) = 0, True, False)
            Save1(15) = If(CheckFired(15) = 0, True, False)
            Save1(16) = If(CheckFired(16) = 0, True, False)
            Save1(17) = If(CheckFired(17) = 0, True, False)

            ' After this loop x is 18, and FilterN(13) below receives that value.
            x = 1
            Do
                If Save1(x) = True Then
                    Skip_Total += 1
                End If
                x += 1
            Loop Until x > 17

            ' In CA mode one score per line is appended, so the answers file has as many lines as
            ' the input.
            If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then

                Dim DestinationFile As String = My.Application.Info.DirectoryPath & "/Database/Answers/Filter13.txt"
                Dim Writer As New StreamWriter(DestinationFile, True)

                Writer.Write(Skip_Total & " " & vbNewLine)

                Writer.Close()

            End If

            FilterN(13) = x

            ' Test mode writes one line for each failed check, ending with the check number, plus
            ' one summary line for the combination.
            If Test_Mode Then

                x = 1
                Do
                    If Save1(x) = False Then

                        Dim DestinationFile As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter13.txt"
                        Dim Writer As New StreamWriter(DestinationFile, True)

                        Writer.Write(Skip_Total & " " & AA(1) & " " & AA(2) & " " & AA(3) & " " & AA(4) & " " & AA(5) & " " & x & vbNewLine)

                        Writer.Close()

                    End If

                    x += 1
                Loop Until x > 17

                Dim DestinationFile2 As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter13.txt"
                Dim Writer2 As New StreamWriter(DestinationFile2, True)

                Writer2.Write(Skip_Total & "   " & AA(1) & " " & AA(2) & " " & AA(3) & " " & AA(4) & " " & AA(5) & vbNewLine)

                Writer2.Close()

                Application.DoEvents()
            End If

            ' In smart-list mode without AutoSetA each score is shown in a message box, which
            ' stops the loop until it is closed.
            If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then

                MsgBox(Skip_Total)
            Else

                SATM(13) = Skip_Total
                ASAF = True

            End If

            ' Both bounds are inclusive; with 14 and 16, a line whose checks 3 and 14 fired scores
            ' 15 and is kept.
            If Skip_Total >= CInt(SetAnswers.sAF13.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF13b.Text) Then
                Next_File = True

                frmSYDEDEX.lblMatch.Text = "Match"

                ResultsSave += 1

                ' Only the six numbers are stored, joined by single spaces, which keeps the field
                ' layout the parsing above reads.
                SaveArray(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", AA(1), AA(2), AA(3), AA(4), AA(5), AA(6))

                With frmSYDEDEX
                    .Ft += 1
                    .lblFT.Text = .Ft
                End With
            Else
                Fnm += 1
                frmSYDEDEX.lblMatch.Text = "No Match"
                frmSYDEDEX.lblFNM.Text = Fnm
                ' lblDT becomes the number of lines left, which the next stage takes as its
                ' FileLength.
                frmSYDEDEX.lblDT.Text = CInt(frmSYDEDEX.lblDT.Text) - 1
            End If

            ' CheckFired flags are never cleared inside the check loop, so they and the counts must
            ' be reset here before the next combination.
            Skip_Total = 0
            Skip_Total_TM = 0

            x = 1
            Do
                CheckFired(x) = 0
                Save1(x) = False
                x += 1
            Loop Until x > 17

            ' The form is refreshed and DoEvents called only every 60 lines, to limit the cost of
            ' UI work.
            SavePlace += 1

            With frmSYDEDEX.PBarMain
                .Maximum = FileLength
                .Minimum = 0
                .Value = DBi
            End With

            If SavePlace >= 60 Then

                Application.DoEvents()

                frmSYDEDEX.lblB1.Text = AA(1)
                frmSYDEDEX.lblB2.Text = AA(2)
                frmSYDEDEX.lblB3.Text = AA(3)
                frmSYDEDEX.lblB4.Text = AA(4)
                frmSYDEDEX.lblB5.Text = AA(5)
                frmSYDEDEX.lblB6.Text = AA(6)

                SavePlace = 0

                frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)

            End If

        Loop

        End Using

        ' Kept lines are saved only outside smart-list and test modes, and are appended in the
        ' order they were kept.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked AndAlso Not frmSYDEDEX.chkBoxTM.CheckState = CheckState.Checked Then

            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Saving Results..."

            Dim SW As New StreamWriter(Path & FilterFileSave, True)

            Dim ResultsTemp As Integer = ResultsSave

            x = 1
            Do While x <= ResultsTemp
                SW.WriteLine(SaveArray(x))

                With frmSYDEDEX.PBarMain
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                End With

                ' Each entry is cleared once written, so memory is released while the progress bar
                ' advances.
                SaveArray(x) = Nothing
                Application.DoEvents()
                x += 1
            Loop

            SW.Close()

        End If

        ' With no line kept, the next filter reads this filter's input again, so lblDT goes back to
        ' its line count.
        If Next_File = True Then
            ' A higher FilterNumber makes the next stage read this stage's output file.
            FilterNumber += 1
        Else
            frmSYDEDEX.lblDT.Text = FileLength
        End If

        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."

        FirstLastDiff = Nothing
        SecondLastDiff = Nothing
        DBArray = Nothing
        SaveArray = Nothing
        CheckFired = Nothing

        Application.DoEvents()

        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Calling the start handler directly hands control back to the form, which goes on
            ' with the chain of filters.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With

    End Sub

End Class
End Namespace
