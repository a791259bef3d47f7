' Filters a file of fixed-width lines of six numbers and keeps the lines whose score on three
' checks falls inside a range typed into SetAnswers. All of the work runs inside the Filter15
' constructor. It first picks its input file and deletes stale output, then sums each five-entry
' group of BothLastA into thirty buckets keyed by the group's first value. Each input line is then
' parsed and scored 0 to 3 against its tens-digit total, its units-digit total and a bucket lookup
' of its five-number sum, and kept lines are held in memory. State is shared through module-level
' variables and frmSYDEDEX controls, and the run ends by writing kept lines (unless chkBoxSL or
' chkBoxTM is checked) and calling the form's start handler.
Option Strict On
Option Explicit On
Imports System.IO

Namespace Filters
Public Class Filter15
    ''' <summary>
    ''' Runs the whole filter when the object is built; no other member of the class is called
    ''' afterwards. It reads and writes many shared variables (FilterFile, FilterNumber, FileLength,
    ''' x, ResultsSave, Save1 and others) and frmSYDEDEX controls, so the order of the steps below
    ''' matters.
    ''' </summary>
    Sub New()
        ' GetFilterFileName is given the current FilterFile and returns the name to use. The two
        ' checkbox tests below can override it and reset FilterNumber to 1, and chkBoxCA wins when
        ' both are checked because it is tested second.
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

        ' On the first filter of a chain, DbCount counts the lines of the file and the count is
        ' shown in lblDT. Later filters take the count from lblDT instead, which this class lowers
        ' by one for every rejected line, so it ends equal to the number of lines the run kept.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            My.Application.DoEvents()
            DbCount(FilterFile)
            FileLength = CInt(CountTotal)
            frmSYDEDEX.lblDT.Text = CStr(FileLength)
        End If

        ' For filter N above 1 the input is the previous filter's output, lotto_filter(N-1).txt;
        ' FilterNumber 3, for example, reads lotto_filter2.txt. CInt throws if lblDT does not hold
        ' a number.
        If FilterNumber > 1 Then
            FilterFile = "lotto_filter" + CStr(FilterNumber - 1) + ".txt"
            FileLength = CInt(frmSYDEDEX.lblDT.Text)
        End If

        ' Zero or negative values are raised to 1 only after both branches above. Such a value has
        ' therefore already taken the DbCount branch, and its output is saved as
        ' lotto_filter1.txt.
        If FilterNumber < 1 Then FilterNumber = 1

        My.Application.DoEvents()
        ' Next_File stays False unless some line's score lands in the accepted range; at the end
        ' it decides whether FilterNumber advances.
        Next_File = False
        Start_Total = 0

        'AutoSetA Do Not remove or Comment
        SALoad = True

        ' The output name uses the current filter number, so FilterNumber 2 writes
        ' lotto_filter2.txt. The old file is deleted here because the save step later opens it for
        ' appending. It is kept when chkBoxSL is checked or Test_Mode is on.
        FilterFileSave = "lotto_filter" & FilterNumber & ".txt"
        FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Not Test_Mode Then
                If IO.File.Exists(FileDel) Then
                    IO.File.Delete(FileDel)
                End If

            End If
        End If

        ' In test mode the per-line log and the failed-check log are cleared, since both are
        ' opened in append mode once per input line.
        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter15.txt"
            If IO.File.Exists(FileDel) Then
                IO.File.Delete(FileDel)
            End If
        End If

        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter15.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If

        ' The answers file is cleared for the same reason when chkBoxCA is checked, because one
        ' Pass value is appended to it per input line.
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter15.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If
        End If

        frmSYDEDEX.lblFilterName.Text = "(Sum Of Line)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        Dim LL(51) As Integer
        Dim Found As Integer = 0
        Dim Pass As Integer = 0
        ' Thirty buckets of five-number sums: SumA holds key 1 and SumAk holds key k. Each bucket
        ' is filled as strings from index 1 upward, and co1 to co30 hold how many sums each bucket
        ' has.
        Dim SumA(10000) As String
        Dim SumA2(10000) As String
        Dim SumA3(10000) As String
        Dim SumA4(10000) As String
        Dim SumA5(10000) As String
        Dim SumA6(10000) As String
        Dim SumA7(10000) As String
        Dim SumA8(10000) As String
        Dim SumA9(10000) As String
        Dim SumA10(10000) As String
        Dim SumA11(10000) As String
        Dim SumA12(10000) As String
        Dim SumA13(10000) As String
        Dim SumA14(10000) As String
        Dim SumA15(10000) As String
        Dim SumA16(10000) As String
        Dim SumA17(10000) As String
        Dim SumA18(10000) As String
        Dim SumA19(10000) As String
        Dim SumA20(10000) As String
        Dim SumA21(10000) As String
        Dim SumA22(10000) As String
        Dim SumA23(10000) As String
        Dim SumA24(10000) As String
        Dim SumA25(10000) As String
        Dim SumA26(10000) As String
        Dim SumA27(10000) As String
        Dim SumA28(10000) As String
        Dim SumA29(10000) As String
        Dim SumA30(10000) As String
        Dim co1 As Integer = 0
        Dim co2 As Integer = 0
        Dim co3 As Integer = 0
        Dim co4 As Integer = 0
        Dim co5 As Integer = 0
        Dim co6 As Integer = 0
        Dim co7 As Integer = 0
        Dim co8 As Integer = 0
        Dim co9 As Integer = 0
        Dim co10 As Integer = 0
        Dim co11 As Integer = 0
        Dim co12 As Integer = 0
        Dim co13 As Integer = 0
        Dim co14 As Integer = 0
        Dim co15 As Integer = 0
        Dim co16 As Integer = 0
        Dim co17 As Integer = 0
        Dim co18 As Integer = 0
        Dim co19 As Integer = 0
        Dim co20 As Integer = 0
        Dim co21 As Integer = 0
        Dim co22 As Integer = 0
        Dim co23 As Integer = 0
        Dim co24 As Integer = 0
        Dim co25 As Integer = 0
        Dim co26 As Integer = 0
        Dim co27 As Integer = 0
        Dim co28 As Integer = 0
        Dim co29 As Integer = 0
        Dim co30 As Integer = 0
        Dim c0 As Integer
        Dim c1 As Integer
        Dim c2 As Integer
        Dim c3 As Integer
        Dim c4 As Integer

        x = 0
            x = 1
        ' Walks BothLastA in groups of five starting at indices 1, 6, 11 and so on. x ends at
        ' 2001, so the last group is 1996 to 2000, giving 400 groups in all. x is a shared
        ' variable that is reused below as a loop counter several times.
        Do
            ' A group goes to the bucket named by its first entry, and only first entries from 1
            ' to 30 are kept. For example, the group 7, 12, 20, 33, 41 adds the sum 113 to SumA7,
            ' while a group whose first entry is 0 or above 30 is skipped.
            If Val(BothLastA(x)) = 1 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co1 += 1
            ' The bucket counter is raised before the store, so the first sum lands at index 1,
            ' where the lookup loop starts. Math.Abs keeps each stored sum non-negative.
            SumA(co1) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 2 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co2 += 1
            SumA2(co2) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 3 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co3 += 1
            SumA3(co3) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 4 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co4 += 1
            SumA4(co4) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 5 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co5 += 1
            SumA5(co5) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 6 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co6 += 1
            SumA6(co6) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 7 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co7 += 1
            SumA7(co7) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 8 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co8 += 1
            SumA8(co8) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 9 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co9 += 1
            SumA9(co9) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 10 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co10 += 1
            SumA10(co10) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 11 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co11 += 1
            SumA11(co11) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 12 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co12 += 1
            SumA12(co12) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 13 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co13 += 1
            SumA13(co13) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 14 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co14 += 1
            SumA14(co14) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 15 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co15 += 1
            SumA15(co15) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 16 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co16 += 1
            SumA16(co16) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 17 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co17 += 1
            SumA17(co17) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 18 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co18 += 1
            SumA18(co18) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 19 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co19 += 1
            SumA19(co19) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 20 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co20 += 1
            SumA20(co20) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 21 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co21 += 1
            SumA21(co21) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 22 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co22 += 1
            SumA22(co22) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 23 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co23 += 1
            SumA23(co23) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 24 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co24 += 1
            SumA24(co24) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 25 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co25 += 1
            SumA25(co25) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 26 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co26 += 1
            SumA26(co26) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 27 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co27 += 1
            SumA27(co27) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 28 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co28 += 1
            SumA28(co28) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 29 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co29 += 1
            SumA29(co29) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If
        If Val(BothLastA(x)) = 30 Then
            c0 = x
            c1 = x + 1
            c2 = x + 2
            c3 = x + 3
            c4 = x + 4
            co30 += 1
            SumA30(co30) = CStr(Math.Abs(Val(BothLastA(c0)) + Val(BothLastA(c1)) + Val(BothLastA(c2)) + Val(BothLastA(c3)) + Val(BothLastA(c4))))
        End If

            My.Application.DoEvents()
        ' DoEvents on every group keeps the form responsive while the buckets fill.
        x += 5

        Loop Until x > 2000

        '-----------------------------------------------------------
        Dim RL(FileLength) As String, FilterOut(FileLength) As String
        ' FS counts the lines read and indexes RL, which is sized by FileLength. FileLength must
        ' therefore be at least the number of lines in the file read, or RL(FS) goes out of range.
        Dim FS As Integer = 0
        ' Test mode reads a fixed test list instead, while FileLength still comes from the file
        ' chosen above.
        If Test_Mode Then
            FilterFile = "Smart_List--(Test).txt"
        End If

        ' Lines are read until Peek reports no more characters. Each line is fully scored and
        ' decided before the next one is read.
        Using SR As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
            Do While SR.Peek() >= 0

                ' In test mode, each line first raises both test counters and runs
                ' Last15WithSingles and Last15WithSingles_Second_Pass on new Last15 and
                ' Last15SecondPass objects.
                If Test_Mode Then
                    TestModeiCount += 1
                    TestModeiCount_T += 1
                    Dim ReadLastFile As New Last15
                    ReadLastFile.Last15WithSingles()

                    Dim ReadLastFile2 As New Last15SecondPass
                    ReadLastFile2.Last15WithSingles_Second_Pass()

                End If
                FS = FS + 1
                RL(FS) = SR.ReadLine()

                ' Each line is read as six fixed-width two-character numbers starting at columns
                ' 1, 4, 7, 10, 13 and 16. For example, "03 14 22 27 35 07" gives Fin1(1) to
                ' Fin1(6) = 03, 14, 22, 27, 35, 07.
                Dim Fin1(7) As String
                Fin1(6) = Mid(RL(FS), 16, 2)
                Fin1(5) = Mid(RL(FS), 13, 2)
                Fin1(4) = Mid(RL(FS), 10, 2)
                Fin1(3) = Mid(RL(FS), 7, 2)
                Fin1(2) = Mid(RL(FS), 4, 2)
                Fin1(1) = Mid(RL(FS), 1, 2)

                ' R1 takes the first (tens) digit and R2 the second (units) digit of each field,
                ' so 27 gives an R1 of 2 and an R2 of 7.
                Dim R1(7) As String
                R1(1) = Mid(Fin1(1), 1, 1)
                R1(2) = Mid(Fin1(2), 1, 1)
                R1(3) = Mid(Fin1(3), 1, 1)
                R1(4) = Mid(Fin1(4), 1, 1)
                R1(5) = Mid(Fin1(5), 1, 1)
                R1(6) = Mid(Fin1(6), 1, 1)

                Dim R2(7) As String
                R2(1) = Mid(Fin1(1), 2, 1)
                R2(2) = Mid(Fin1(2), 2, 1)
                R2(3) = Mid(Fin1(3), 2, 1)
                R2(4) = Mid(Fin1(4), 2, 1)
                R2(5) = Mid(Fin1(5), 2, 1)
                R2(6) = Mid(Fin1(6), 2, 1)

                Dim SA1 As Integer = CInt(Val(Fin1(1)) + Val(Fin1(2)) + Val(Fin1(3)) + Val(Fin1(4)) + Val(Fin1(5)))

                ' TensCount, SoloCount and SumLine use only the first five fields; the sixth is
                ' carried into the output but never scored. For 03 14 22 27 35 07, TensCount =
                ' 0+1+2+2+3 = 8, SoloCount = 3+4+2+7+5 = 21 and SumLine = 3+14+22+27+35 = 101.
                Dim TensCount As Integer =
                    CInt(Val(R1(1)) + Val(R1(2)) + Val(R1(3)) + Val(R1(4)) + Val(R1(5)))

                Dim SoloCount As Integer =
                    CInt(Val(R2(1)) + Val(R2(2)) + Val(R2(3)) + Val(R2(4)) + Val(R2(5)))

                Dim SumOf2To5 As Integer = CInt(Val(Fin1(2)) + Val(Fin1(3)) + Val(Fin1(4)) + Val(Fin1(5)))

                Dim SumOf1To5 As Integer = CInt(Val(Fin1(1)) + Val(Fin1(2)) + Val(Fin1(3)) + Val(Fin1(4)) + Val(Fin1(5)))

                Dim SumLine As Integer = CInt(Val(Fin1(1)) + Val(Fin1(2)) + Val(Fin1(3)) + Val(Fin1(4)) + Val(Fin1(5)))
                '---------------------------------------------------------------------------------------------
                Dim EntriesChecked As Integer = 50
                x = 1

                ' Found becomes 1 when SumLine equals any of the first 50 slots of the bucket
                ' chosen by the line's first number, so a line starting 03 is checked against
                ' SumA3(1) to SumA3(50). A first number outside 1 to 30 matches no bucket and
                ' leaves Found at 0. Found is never cleared inside the loop, so one hit is enough.
                Do Until x > EntriesChecked
                    If Val(Fin1(1)) = 1 Then If SumLine = CInt(SumA(x)) Then Found = 1
                    If Val(Fin1(1)) = 2 Then If SumLine = CInt(SumA2(x)) Then Found = 1
                    If Val(Fin1(1)) = 3 Then If SumLine = CInt(SumA3(x)) Then Found = 1
                    If Val(Fin1(1)) = 4 Then If SumLine = CInt(SumA4(x)) Then Found = 1
                    If Val(Fin1(1)) = 5 Then If SumLine = CInt(SumA5(x)) Then Found = 1
                    If Val(Fin1(1)) = 6 Then If SumLine = CInt(SumA6(x)) Then Found = 1
                    If Val(Fin1(1)) = 7 Then If SumLine = CInt(SumA7(x)) Then Found = 1
                    If Val(Fin1(1)) = 8 Then If SumLine = CInt(SumA8(x)) Then Found = 1
                    If Val(Fin1(1)) = 9 Then If SumLine = CInt(SumA9(x)) Then Found = 1
                    If Val(Fin1(1)) = 10 Then If SumLine = CInt(SumA10(x)) Then Found = 1
                    If Val(Fin1(1)) = 11 Then If SumLine = CInt(SumA11(x)) Then Found = 1
                    If Val(Fin1(1)) = 12 Then If SumLine = CInt(SumA12(x)) Then Found = 1
                    If Val(Fin1(1)) = 13 Then If SumLine = CInt(SumA13(x)) Then Found = 1
                    If Val(Fin1(1)) = 14 Then If SumLine = CInt(SumA14(x)) Then Found = 1
                    If Val(Fin1(1)) = 15 Then If SumLine = CInt(SumA15(x)) Then Found = 1
                    If Val(Fin1(1)) = 16 Then If SumLine = CInt(SumA16(x)) Then Found = 1
                    If Val(Fin1(1)) = 17 Then If SumLine = CInt(SumA17(x)) Then Found = 1
                    If Val(Fin1(1)) = 18 Then If SumLine = CInt(SumA18(x)) Then Found = 1
                    If Val(Fin1(1)) = 19 Then If SumLine = CInt(SumA19(x)) Then Found = 1
                    If Val(Fin1(1)) = 20 Then If SumLine = CInt(SumA20(x)) Then Found = 1
                    If Val(Fin1(1)) = 21 Then If SumLine = CInt(SumA21(x)) Then Found = 1
                    If Val(Fin1(1)) = 22 Then If SumLine = CInt(SumA22(x)) Then Found = 1
                    If Val(Fin1(1)) = 23 Then If SumLine = CInt(SumA23(x)) Then Found = 1
                    If Val(Fin1(1)) = 24 Then If SumLine = CInt(SumA24(x)) Then Found = 1
                    If Val(Fin1(1)) = 25 Then If SumLine = CInt(SumA25(x)) Then Found = 1
                    If Val(Fin1(1)) = 26 Then If SumLine = CInt(SumA26(x)) Then Found = 1
                    If Val(Fin1(1)) = 27 Then If SumLine = CInt(SumA27(x)) Then Found = 1
                    If Val(Fin1(1)) = 28 Then If SumLine = CInt(SumA28(x)) Then Found = 1
                    If Val(Fin1(1)) = 29 Then If SumLine = CInt(SumA29(x)) Then Found = 1
                    If Val(Fin1(1)) = 30 Then If SumLine = CInt(SumA30(x)) Then Found = 1
                    x += 1
                Loop

                ' The three checks fill Save1(1) to Save1(3): TensCount between 6 and 25,
                ' SoloCount between 10 and 36 (both ranges inclusive), and a bucket hit. With
                ' TensCount 8 and SoloCount 21, the first two checks pass.
                If TensCount >= 6 AndAlso TensCount <= 25 Then
                    Save1(1) = True
                Else
                    Save1(1) = False
                End If

                If SoloCount >= 10 AndAlso SoloCount <= 36 Then
                    Save1(2) = True
                Else
                    Save1(2) = False
                End If

                If Found = 1 Then
                    Save1(3) = True
                Else
                    Save1(3) = False
                End If
                '---------------------------------------------------------------------------------------------

                x = 1
                ' Pass counts the true checks and runs from 0 to 3. The loop stops when x reaches
                ' 4, so x is 4 afterwards.
                Do
                    If Save1(x) = True Then Pass += 1
                    x += 1
                Loop Until x = 4


                ' With chkBoxCA checked, each line's Pass value is appended on its own line to the
                ' answers file that was cleared at the start.
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    Dim FilePath As String = My.Application.Info.DirectoryPath & "/Database/Answers/Filter15.txt"
                    Dim writer As New StreamWriter(FilePath, True)
                    writer.Write(CStr(Pass) + " " + vbCrLf)
                    writer.Close()
                End If
                ' x is 4 here, as the counting loop above leaves it.
                FilterN(15) = x
                ' Test mode logs each failed check i (1 to 3), with the line's totals and Found,
                ' to the Failed file. It then writes Pass and the line's first five fields to the
                ' per-line log. x again ends at 4 after the For loop.
                If Test_Mode Then
                    x = 1
                    For i As Integer = 1 To 3
                        If Save1(x) = False Then
                            Dim FilePath As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter15.txt"
                            Dim writer As New StreamWriter(FilePath, True)
                            writer.Write(CStr(Pass) + " " + CStr(i) + CStr(TensCount) + " " + CStr(SoloCount) + " " + CStr(Found) + vbCrLf)
                            writer.Close()
                        End If
                        x += 1
                    Next i

                    Dim FilePathTM As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter15.txt"
                    Dim writerTM As New StreamWriter(FilePathTM, True)
                    writerTM.Write(CStr(Pass) + "   " + Fin1(1) + " " + Fin1(2) + " " + Fin1(3) + " " + Fin1(4) + " " + Fin1(5) + CStr(x) + vbCrLf)
                    writerTM.Close()
                    My.Application.DoEvents()
                End If
                'AutoSet do not remove
                If Not AutoSetA AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    ' MsgBox is modal, so with chkBoxSL checked and AutoSetA off, the run pauses
                    ' on every line until the box is closed. Otherwise the score is stored in
                    ' SATM(15) and ASAF is set.
                    MsgBox(Pass)
                Else
                    SATM(15) = CStr(Pass)
                    ASAF = True
                End If

                ' A line is kept when Pass lies in the inclusive range read from SetAnswers.sAF15
                ' and sAF15b. With 2 and 3 there, for example, a line that passes the tens and
                ' units checks but misses the bucket (Pass 2) is kept. CInt throws if either box
                ' holds no number.
                If Pass >= CInt(SetAnswers.sAF15.Text) AndAlso Pass <= CInt(SetAnswers.sAF15b.Text) Then

                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match"

                    ' ResultsSave is not reset in this class, so kept lines are stored after
                    ' whatever count it already holds. FilterOut is sized by FileLength, and the
                    ' stored line is rebuilt from the parsed fields with single spaces.
                    ResultsSave += 1
                    FilterOut(ResultsSave) =
                        $"{Fin1(1)} {Fin1(2)} {Fin1(3)} {Fin1(4)} {Fin1(5)} {Fin1(6)}"
                    frmSYDEDEX.Ft += 1
                    frmSYDEDEX.lblFT.Text = CStr(frmSYDEDEX.Ft)
                Else
                    Fnm += 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = CStr(Fnm)
                        ' Each rejected line lowers lblDT by one, so it counts down toward the
                        ' number of lines kept; the next filter reads that value as its
                        ' FileLength.
                        .lblDT.Text = CStr(CInt(.lblDT.Text) - 1)
                    End With
                End If

                ' Found and Pass are only set to 1 or added to while a line is checked, so without
                ' this reset one hit would carry into every later line.
                Found = 0
                TensCount = 0
                SoloCount = 0
                Save1(1) = False
                Save1(2) = False
                Save1(3) = False
                Pass = 0
                Skip_Total_TM = 0
                ' SavePlace throttles the display, so the six current fields and the remaining
                ' time are shown once every 10 lines.
                SavePlace += 1
                ' The progress bar tracks FS against FileLength, so FS must stay within FileLength
                ' for Value to be accepted.
                With frmSYDEDEX.PBarMain
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = FS
                End With

                If SavePlace >= 10 Then
                    My.Application.DoEvents()
                    With frmSYDEDEX
                        .lblB1.Text = Fin1(1)
                        .lblB2.Text = Fin1(2)
                        .lblB3.Text = Fin1(3)
                        .lblB4.Text = Fin1(4)
                        .lblB5.Text = Fin1(5)
                        .lblB6.Text = Fin1(6)
                    End With
                    SavePlace = 0
                    frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
                End If
            Loop
        End Using
        ' Kept lines are written only when neither chkBoxSL nor chkBoxTM is checked, and the file
        ' at Path plus FilterFileSave is opened for appending.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked AndAlso
           frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Saving Results..."
            Dim fafilter2 As New StreamWriter(Path + FilterFileSave, True)
            Dim ResultsSaveLoop1 As Integer = ResultsSave
            x = 1
            ' Writes FilterOut(1) to FilterOut(ResultsSave) and clears each entry after it is
            ' written. With ResultsSave 0 the loop condition holds at once and nothing is written.
            Do Until x = ResultsSaveLoop1 + 1
                fafilter2.WriteLine(FilterOut(x))
                With frmSYDEDEX.PBarMain
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                End With
                FilterOut(x) = Nothing
                My.Application.DoEvents()
                x += 1
            Loop
            fafilter2.Close()
        End If

        ' The filter number advances only when at least one line matched. This makes the next run
        ' read this filter's output file; otherwise it reads this filter's input again, so lblDT
        ' goes back to its line count.
        If Next_File Then FilterNumber += 1 Else frmSYDEDEX.lblDT.Text = CStr(FileLength)
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        ' The line array, the result array and the thirty buckets are dropped once the run is
        ' over.
        RL = Nothing
        FilterOut = Nothing

        SumA = Nothing
        SumA2 = Nothing
        SumA3 = Nothing
        SumA4 = Nothing
        SumA5 = Nothing
        SumA6 = Nothing
        SumA7 = Nothing
        SumA8 = Nothing
        SumA9 = Nothing
        SumA10 = Nothing
        SumA11 = Nothing
        SumA12 = Nothing
        SumA13 = Nothing
        SumA14 = Nothing
        SumA15 = Nothing
        SumA16 = Nothing
        SumA17 = Nothing
        SumA18 = Nothing
        SumA19 = Nothing
        SumA20 = Nothing
        SumA21 = Nothing
        SumA22 = Nothing
        SumA23 = Nothing
        SumA24 = Nothing
        SumA25 = Nothing
        SumA26 = Nothing
        SumA27 = Nothing
        SumA28 = Nothing
        SumA29 = Nothing
        SumA30 = Nothing
        My.Application.DoEvents()
        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Calling the form's start handler directly, with no sender, hands control back to the
            ' form from inside this constructor, before the constructor returns.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With
    End Sub
End Class

End Namespace
