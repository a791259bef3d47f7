' Runs one stage of a chain of text-file filters over lines of five two-digit numbers plus a sixth
' field. The constructor does all the work. It picks the input file from FilterNumber and the
' form's check boxes, builds five sorted lists of distinct values from the shared BothLastA
' history, then scores each input line by how many of 232 pattern tests it passes. Lines whose
' score falls inside the bounds typed into SetAnswers.sAF28 and sAF28b are written to
' lotto_filter{N}.txt. FilterNumber then advances, lblDT carries the kept count to the next stage,
' and the form's start handler is called.
Imports System.IO

Namespace Filters
''' <summary>
''' Holds no fields of its own; every value it reads or leaves behind lives in shared variables or
''' on frmSYDEDEX, so the order in which stages are constructed matters more than any instance.
''' </summary>
Public Class Filter28

    ''' <summary>
    ''' Creating an instance runs the whole stage at once: file choice, list building, the scoring
    ''' loop, saving and the hand-off to the form. Nothing is returned, and the caller sees the
    ''' result only through FilterNumber, the output file, SATM(28) and the form's labels.
    ''' </summary>
    Public Sub New()

        ' The name returned here is kept only when neither the Smart List nor the Combined
        ' Analysis box is checked, because both blocks below overwrite FilterFile.
        FilterFile = GetFilterFileName(FilterFile)

        'Smart List settings.
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            ' Smart List mode scores a fixed test file and forces the stage to 1, so the counting
            ' branch below loads that file directly instead of reading a count left in lblDT.
            FilterFile = "Smart_List_Test.txt"
            FilterNumber = 1
        End If

        '(Combined Analysis)
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            ' This block runs after the Smart List block, so with both boxes checked this file and
            ' stage 1 win. With FilterNumber 1 the output name becomes lotto_filter1.txt.
            FilterFile = "lotto_filter30.txt" 'Use Filter 30 as the combined analysis file source
            FilterNumber = 1
        End If

        ' These counters are zeroed before any Last15 call, so the increments inside the read loop
        ' make those calls see 1 for the first line, 2 for the second, and so on.
        TestModeiCount = 0
        TestModeiCount_T = 0
        Start_Total = 0
        SALoad = True

        Application.DoEvents()

        ' The first stage counts the lines of its input file directly. Every later stage trusts
        ' lblDT, which the previous stage counted down to the number of lines it kept.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..."
            Application.DoEvents()
            ' CountTotal is read on the very next line, so this call has to come first for
            ' FileLength to match the file just chosen.
            Call DbCount(FilterFile)
            FileLength = CountTotal
            ' lblDT starts at the full line count; each dropped line below subtracts one from it.
            frmSYDEDEX.lblDT.Text = FileLength
        End If

        ' Runs on every stage, whatever FilterNumber holds, before the input name for later stages
        ' is worked out.
        Call DbCountPrevious(FilterFilePrevious)

        If FilterNumber > 1 Then
            ' A later stage reads the previous stage's output. For example, FilterNumber 5 reads
            ' lotto_filter4.txt here and writes lotto_filter5.txt below. CInt throws if lblDT
            ' holds text that is not a number.
            FilterFile = "lotto_filter" & FilterNumber - 1 & ".txt"
            FileLength = CInt(frmSYDEDEX.lblDT.Text)
        End If


        ' The clamp runs after both loading branches. A value below 1 has been counted as stage 1
        ' above and only changes the output name set below.
        If FilterNumber < 1 Then
            FilterNumber = 1
        End If

        Application.DoEvents()
        ' Starts False; only a kept line sets it True, and it alone decides below whether
        ' FilterNumber moves on.
        Next_File = False 'Done

        ' The output name always uses the clamped stage number, so stage 1 and any lower value
        ' both write lotto_filter1.txt.
        FilterFileSave = "lotto_filter" & FilterNumber & ".txt"

        ' The writer at the end opens this file in append mode, so it is deleted first to hold
        ' only this run's results. In Smart List mode it is left alone.
        FileDel = String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFileSave)
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then 'Do not delete file if smart list is in use!
            If Test_Mode = False Then
                If File.Exists(FileDel) Then File.Delete(FileDel)
            End If
        End If

        If Test_Mode = True Then
            ' Both test-mode logs are appended to once per line in the loop, so they are cleared
            ' here to hold only the current run.
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter28.txt"
            If File.Exists(FileDel) Then File.Delete(FileDel)
        End If

        If Test_Mode = True Then
            FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter28.txt"
            If File.Exists(FileDel) Then File.Delete(FileDel)
        End If

        '(Combined Analysis)
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            ' The answer file gets one appended row per input line, so after this delete its row
            ' count matches the number of lines read in this run.
            FileDel = My.Application.Info.DirectoryPath & "/Database/Answers/Filter28.txt" 'Delete current file
            If File.Exists(FileDel) Then File.Delete(FileDel)
        End If

        'Set up display to get ready for the new session
        frmSYDEDEX.lblFilterName.Text = "(Sorted Numbers)"
        ' The labels are set and DoEvents lets the form repaint before the list building and file
        ' reading below, which keep the UI thread busy.
        frmSYDEDEX.Label5.Text = "Calculating Previous Values..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        Application.DoEvents()

        ' VB array bounds are upper bounds, so each array holds FileLength + 1 slots. lotto is
        ' filled from index 1 by i, and output_file from index 1 by ResultsSave.
        Dim lotto = New String(FileLength) {}

        'This is the array for the output file.
        Dim output_file = New String(FileLength) {}

        'Declare array fields (for new file)
        Dim found = New Integer(3001) {}

        'Declare the program variables
        Dim z As Integer
        ' Counts, per line, how many of the five fields equal the same-rank entry of their column
        ' list. It is reset to 0 after every line.
        Dim Matched_Numbers_Total As Integer

        'Declare the sorted arrays
        Dim p1 = New Integer(3001) {}
        ' Only slots 1 to 60 are filled below; the rest stay 0 until Distinct collapses them.
        Dim p2 = New Integer(3001) {}
        Dim p3 = New Integer(3001) {}
        Dim p4 = New Integer(3001) {}
        Dim p5 = New Integer(3001) {}

        ' An earlier test-mode stage leaves only the oldest draw in BothLastA, so in test mode the
        ' lists are built from the whole history, read again here (TestModeiCount is still 0).
        If Test_Mode = True Then Call New Last15().Last15WithSingles()

        'p1 sorted lowest to highest
        z = 300
        y = 1
        For x = 1 To z Step 5
            p1(y) = Val(BothLastA(x))
            y = y + 1
        Next

        ' Sorting then Distinct moves all unfilled zeros to the front and merges them into a
        ' single 0 at index 0, so p1(1) onward holds the column's distinct values in ascending
        ' order. Example: column values 12, 3, 12, 7 plus filler zeros give {0, 3, 7, 12}, so
        ' p1(1) = 3. A value that Val reads as 0 merges into that same leading 0. The array also
        ' shrinks from 3002 slots to one more than the count of distinct non-zero values.
        Array.Sort(p1)
        p1 = p1.Distinct().ToArray()

        'p2 sorted lowest to highest
        y = 1
        ' Same build for the second position of each group, starting at BothLastA(2).
        For x = 2 To z Step 5
            p2(y) = Val(BothLastA(x))
            y = y + 1
        Next

        ' Same sort and merge as p1, leaving the distinct second-position values ascending from
        ' index 1.
        Array.Sort(p2)
        p2 = p2.Distinct().ToArray()

        'p3 sorted lowest to highest
        y = 1
        ' Third position of each group, starting at BothLastA(3).
        For x = 3 To z Step 5
            p3(y) = Val(BothLastA(x))
            y = y + 1
        Next

        Array.Sort(p3)
        p3 = p3.Distinct().ToArray()

        'p4 sorted lowest to highest
        y = 1
        ' Fourth position of each group, starting at BothLastA(4).
        For x = 4 To z Step 5
            p4(y) = Val(BothLastA(x))
            y = y + 1
        Next

        Array.Sort(p4)
        p4 = p4.Distinct().ToArray()

        'p5 sorted lowest to highest
        y = 1
        ' Fifth position of each group, starting at BothLastA(5), the last of each five-value
        ' group.
        For x = 5 To z Step 5
            p5(y) = Val(BothLastA(x))
            y = y + 1
        Next

        Array.Sort(p5)
        ' After this, all five lists share one layout: index 0 holds 0, and indices 1 and up hold
        ' that column's distinct values, smallest first.
        p5 = p5.Distinct().ToArray()

        '*************************************************************************************************
        If IO.File.Exists(My.Application.Info.DirectoryPath & "/Database/Previous/Other/Sorted_Numbers.txt") Then
            ' Sorted_Numbers.txt is removed at the start of each run.
            File.Delete(My.Application.Info.DirectoryPath & "/Database/Previous/Other/Sorted_Numbers.txt")
        End If

        Dim FileDelD = My.Application.Info.DirectoryPath & "/Database/Previous/Other/Sorted_Numbers.txt"

        '**************************************************************************************************
        '' @ Start of Program sub
        '*************************************************************************************************
        frmSYDEDEX.Label5.Text = "Running Filter..."
        Application.DoEvents()

        'Reset Start_Total
        Start_Total = 0

        'Open file loop
        i = 0

        'Open file1
        Using file1 As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)

            ' Reads until Peek reports end of stream. i counts the lines read, starting at 1, and
            ' it also drives the progress bar.
            Do While file1.Peek() >= 0
                ' In test mode both Last15 passes run again before each line is scored, after the
                ' counters have moved on, so each call sees the number of lines scored so far plus
                ' one.
                If Test_Mode = True Then
                    TestModeiCount = TestModeiCount + 1
                    TestModeiCount_T = TestModeiCount_T + 1
                    Dim last As Last15 = New Last15()
                    last.Last15WithSingles()
                    Dim last2pass As Last15SecondPass = New Last15SecondPass()
                    last2pass.Last15WithSingles_Second_Pass()
                End If

                i = i + 1
                ' Every line is kept in lotto at index i, whether or not the line is later kept by
                ' the filter.
                lotto(i) = file1.ReadLine()

                'Split the line into its numbers
                Dim v(7) As String
                'filter number
                v(6) = Mid(lotto(i), 16, 2)
                ' Lines are read as fixed-width text: six two-character fields starting every
                ' three characters. So "03 14 22 35 41 07" gives v(1) = "03" through v(6) = "07".
                ' On a short line, Mid returns empty text for the missing fields, and Val reads
                ' that as 0.
                v(5) = Mid(lotto(i), 13, 2)
                v(4) = Mid(lotto(i), 10, 2)
                v(3) = Mid(lotto(i), 7, 2)
                v(2) = Mid(lotto(i), 4, 2)
                v(1) = Mid(lotto(i), 1, 2)

                Dim n1(6) As String
                n1(1) = Mid(v(1), 1, 1)
                n1(2) = Mid(v(2), 1, 1)
                n1(3) = Mid(v(3), 1, 1)
                n1(4) = Mid(v(4), 1, 1)
                n1(5) = Mid(v(5), 1, 1)
                Dim n2(6) As String
                n2(1) = Mid(v(1), 2, 1)
                n2(2) = Mid(v(2), 2, 1)
                n2(3) = Mid(v(3), 2, 1)
                n2(4) = Mid(v(4), 2, 1)
                n2(5) = Mid(v(5), 2, 1)

                ' Scores the line against list entries 1 to 10. Each test can only set its flag to
                ' 1, so a flag ends at 1 if the pattern matched for any x, and the ten passes
                ' never undo each other.
                For x = 1 To 10 Step 1
                    'Filter Part --- Enter your filter code below this Section.
                    'Do not change variables before this section.


                    If Val(v(1)) & Val(v(2)) = CStr(p1(x)) & CStr(p2(x)) Then found(1) = 1
                    ' This line and the one above join Val of each field as text on the left. For
                    ' example, "03" and "14" give 3 & 14 = "314". The right side joins CStr of
                    ' list entries, so leading zeros drop on both sides: p1(x) = 3 and p2(x) = 14
                    ' also give "314" and match. Flags 1 to 39 compare windows of two neighbouring
                    ' fields with two column lists at the same rank.
                    If Val(v(2)) & Val(v(3)) = CStr(p1(x)) & CStr(p2(x)) Then found(2) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p1(x)) & CStr(p2(x)) Then found(3) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p1(x)) & CStr(p2(x)) Then found(4) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p2(x)) & CStr(p3(x)) Then found(5) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p2(x)) & CStr(p3(x)) Then found(6) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p2(x)) & CStr(p3(x)) Then found(7) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p3(x)) & CStr(p4(x)) Then found(8) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p3(x)) & CStr(p4(x)) Then found(9) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p3(x)) & CStr(p4(x)) Then found(10) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p3(x)) & CStr(p4(x)) Then found(11) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p4(x)) & CStr(p5(x)) Then found(12) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p4(x)) & CStr(p5(x)) Then found(13) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p4(x)) & CStr(p5(x)) Then found(14) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p4(x)) & CStr(p5(x)) Then found(15) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p1(x)) & CStr(p3(x)) Then found(16) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p1(x)) & CStr(p3(x)) Then found(17) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p1(x)) & CStr(p3(x)) Then found(18) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p1(x)) & CStr(p3(x)) Then found(19) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p2(x)) & CStr(p4(x)) Then found(20) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p2(x)) & CStr(p4(x)) Then found(21) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p2(x)) & CStr(p4(x)) Then found(22) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p2(x)) & CStr(p4(x)) Then found(23) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p3(x)) & CStr(p5(x)) Then found(24) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p3(x)) & CStr(p5(x)) Then found(25) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p3(x)) & CStr(p5(x)) Then found(26) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p3(x)) & CStr(p5(x)) Then found(27) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p1(x)) & CStr(p4(x)) Then found(28) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p1(x)) & CStr(p4(x)) Then found(29) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p1(x)) & CStr(p4(x)) Then found(30) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p1(x)) & CStr(p4(x)) Then found(31) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p2(x)) & CStr(p5(x)) Then found(32) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p2(x)) & CStr(p5(x)) Then found(33) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p2(x)) & CStr(p5(x)) Then found(34) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p2(x)) & CStr(p5(x)) Then found(35) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p1(x)) & CStr(p5(x)) Then found(36) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p1(x)) & CStr(p5(x)) Then found(37) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p1(x)) & CStr(p5(x)) Then found(38) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p1(x)) & CStr(p5(x)) Then found(39) = 1
                    ' Flags 40 to 57 do the same with windows of three neighbouring fields against
                    ' three column lists at rank x, such as "3" & "14" & "22" against p1, p2 and
                    ' p3.
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = CStr(p1(x)) & CStr(p2(x)) & CStr(p3(x)) Then found(40) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p1(x)) & CStr(p2(x)) & CStr(p3(x)) Then found(41) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p1(x)) & CStr(p2(x)) & CStr(p3(x)) Then found(42) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = CStr(p2(x)) & CStr(p3(x)) & CStr(p4(x)) Then found(43) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p2(x)) & CStr(p3(x)) & CStr(p4(x)) Then found(44) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p2(x)) & CStr(p3(x)) & CStr(p4(x)) Then found(45) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = CStr(p3(x)) & CStr(p4(x)) & CStr(p5(x)) Then found(46) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p3(x)) & CStr(p4(x)) & CStr(p5(x)) Then found(47) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p3(x)) & CStr(p4(x)) & CStr(p5(x)) Then found(48) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = CStr(p1(x)) & CStr(p3(x)) & CStr(p4(x)) Then found(49) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p1(x)) & CStr(p3(x)) & CStr(p4(x)) Then found(50) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p1(x)) & CStr(p3(x)) & CStr(p4(x)) Then found(51) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = CStr(p1(x)) & CStr(p3(x)) & CStr(p5(x)) Then found(52) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p1(x)) & CStr(p3(x)) & CStr(p5(x)) Then found(53) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p1(x)) & CStr(p3(x)) & CStr(p5(x)) Then found(54) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = CStr(p2(x)) & CStr(p3(x)) & CStr(p5(x)) Then found(55) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p2(x)) & CStr(p3(x)) & CStr(p5(x)) Then found(56) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p2(x)) & CStr(p3(x)) & CStr(p5(x)) Then found(57) = 1
                    ' Flags 58 to 61 use four-field windows, starting at field 1 or field 2,
                    ' against four column lists at rank x.
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p1(x)) & CStr(p2(x)) & CStr(p3(x)) & CStr(p4(x)) Then found(58) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p1(x)) & CStr(p2(x)) & CStr(p3(x)) & CStr(p4(x)) Then found(59) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p2(x)) & CStr(p3(x)) & CStr(p4(x)) & CStr(p5(x)) Then found(60) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p2(x)) & CStr(p3(x)) & CStr(p4(x)) & CStr(p5(x)) Then found(61) = 1
                    ' Flag 62 matches only when the whole line equals the joined rank-x entries of
                    ' all five lists.
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p1(x)) & CStr(p2(x)) & CStr(p3(x)) & CStr(p4(x)) & CStr(p5(x)) Then found(62) = 1
                    ' From flag 63 on, the first list in each test is read one rank higher. When x
                    ' = 1, p1(2) is paired with p2(1): the second smallest first-column value with
                    ' the smallest second-column value. With x going to 10, xx reaches 11.
                    xx = x + 1
                    ' Flags 63 to 102 repeat the two-field window tests of flags 1 to 39, but with
                    ' the shifted first list.
                    If Val(v(1)) & Val(v(2)) = CStr(p1(xx)) & CStr(p2(x)) Then found(63) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p1(xx)) & CStr(p2(x)) Then found(64) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p1(xx)) & CStr(p2(x)) Then found(65) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p1(xx)) & CStr(p2(x)) Then found(66) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p2(xx)) & CStr(p3(x)) Then found(67) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p2(xx)) & CStr(p3(x)) Then found(68) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p2(xx)) & CStr(p3(x)) Then found(69) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p2(xx)) & CStr(p3(x)) Then found(70) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p3(xx)) & CStr(p4(x)) Then found(71) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p3(xx)) & CStr(p4(x)) Then found(72) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p3(xx)) & CStr(p4(x)) Then found(73) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p3(xx)) & CStr(p4(x)) Then found(74) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p4(xx)) & CStr(p5(x)) Then found(75) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p4(xx)) & CStr(p5(x)) Then found(76) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p4(xx)) & CStr(p5(x)) Then found(77) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p4(xx)) & CStr(p5(x)) Then found(78) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p1(xx)) & CStr(p3(x)) Then found(79) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p1(xx)) & CStr(p3(x)) Then found(80) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p1(xx)) & CStr(p3(x)) Then found(81) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p1(xx)) & CStr(p3(x)) Then found(82) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p2(xx)) & CStr(p4(x)) Then found(83) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p2(xx)) & CStr(p4(x)) Then found(84) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p2(xx)) & CStr(p4(x)) Then found(85) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p2(xx)) & CStr(p4(x)) Then found(86) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p3(xx)) & CStr(p5(x)) Then found(87) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p3(xx)) & CStr(p5(x)) Then found(88) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p3(xx)) & CStr(p5(x)) Then found(89) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p3(xx)) & CStr(p5(x)) Then found(90) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p1(xx)) & CStr(p4(x)) Then found(91) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p1(xx)) & CStr(p4(x)) Then found(92) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p1(xx)) & CStr(p4(x)) Then found(93) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p1(xx)) & CStr(p4(x)) Then found(94) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p2(xx)) & CStr(p5(x)) Then found(95) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p2(xx)) & CStr(p5(x)) Then found(96) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p2(xx)) & CStr(p5(x)) Then found(97) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p2(xx)) & CStr(p5(x)) Then found(98) = 1
                    If Val(v(1)) & Val(v(2)) = CStr(p1(xx)) & CStr(p5(x)) Then found(99) = 1
                    If Val(v(2)) & Val(v(3)) = CStr(p1(xx)) & CStr(p5(x)) Then found(100) = 1
                    If Val(v(3)) & Val(v(4)) = CStr(p1(xx)) & CStr(p5(x)) Then found(101) = 1
                    If Val(v(4)) & Val(v(5)) = CStr(p1(xx)) & CStr(p5(x)) Then found(102) = 1
                    ' Flags 103 to 125 repeat the three-, four- and five-field tests with the
                    ' first list shifted by one rank.
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = CStr(p1(xx)) & CStr(p2(x)) & CStr(p3(x)) Then found(103) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p1(xx)) & CStr(p2(x)) & CStr(p3(x)) Then found(104) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p1(xx)) & CStr(p2(x)) & CStr(p3(x)) Then found(105) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = CStr(p2(xx)) & CStr(p3(x)) & CStr(p4(x)) Then found(106) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p2(xx)) & CStr(p3(x)) & CStr(p4(x)) Then found(107) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p2(xx)) & CStr(p3(x)) & CStr(p4(x)) Then found(108) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = CStr(p3(xx)) & CStr(p4(x)) & CStr(p5(x)) Then found(109) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p3(xx)) & CStr(p4(x)) & CStr(p5(x)) Then found(110) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p3(xx)) & CStr(p4(x)) & CStr(p5(x)) Then found(111) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = CStr(p1(xx)) & CStr(p3(x)) & CStr(p4(x)) Then found(112) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p1(xx)) & CStr(p3(x)) & CStr(p4(x)) Then found(113) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p1(xx)) & CStr(p3(x)) & CStr(p4(x)) Then found(114) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = CStr(p1(xx)) & CStr(p3(x)) & CStr(p5(x)) Then found(115) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p1(xx)) & CStr(p3(x)) & CStr(p5(x)) Then found(116) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p1(xx)) & CStr(p3(x)) & CStr(p5(x)) Then found(117) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = CStr(p2(xx)) & CStr(p3(x)) & CStr(p5(x)) Then found(118) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p2(xx)) & CStr(p3(x)) & CStr(p5(x)) Then found(119) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p2(xx)) & CStr(p3(x)) & CStr(p5(x)) Then found(120) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p1(xx)) & CStr(p2(x)) & CStr(p3(x)) & CStr(p4(x)) Then found(121) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p1(xx)) & CStr(p2(x)) & CStr(p3(x)) & CStr(p4(x)) Then found(122) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) & Val(v(4)) = CStr(p2(xx)) & CStr(p3(x)) & CStr(p4(x)) & CStr(p5(x)) Then found(123) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p2(xx)) & CStr(p3(x)) & CStr(p4(x)) & CStr(p5(x)) Then found(124) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) & Val(v(4)) & Val(v(5)) = CStr(p1(xx)) & CStr(p2(x)) & CStr(p3(x)) & CStr(p4(x)) & CStr(p5(x)) Then found(125) = 1
                    ' Flags 126 to 188 compare the same field windows against fpo, spo, tpo, frpo
                    ' and fipo at index x, joined as text. These values are not set in this file,
                    ' so they have to be filled before the loop reads them.
                    If Val(v(1)) & Val(v(2)) = fpo(x) & spo(x) Then found(126) = 1
                    If Val(v(2)) & Val(v(3)) = fpo(x) & spo(x) Then found(127) = 1
                    If Val(v(3)) & Val(v(4)) = fpo(x) & spo(x) Then found(128) = 1
                    If Val(v(4)) & Val(v(5)) = fpo(x) & spo(x) Then found(129) = 1
                    If Val(v(1)) & Val(v(2)) = spo(x) & tpo(x) Then found(130) = 1
                    If Val(v(2)) & Val(v(3)) = spo(x) & tpo(x) Then found(131) = 1
                    If Val(v(3)) & Val(v(4)) = spo(x) & tpo(x) Then found(132) = 1
                    If Val(v(4)) & Val(v(5)) = spo(x) & tpo(x) Then found(133) = 1
                    If Val(v(1)) & Val(v(2)) = tpo(x) & frpo(x) Then found(134) = 1
                    If Val(v(2)) & Val(v(3)) = tpo(x) & frpo(x) Then found(135) = 1
                    If Val(v(3)) & Val(v(4)) = tpo(x) & frpo(x) Then found(136) = 1
                    If Val(v(4)) & Val(v(5)) = tpo(x) & frpo(x) Then found(137) = 1
                    If Val(v(1)) & Val(v(2)) = frpo(x) & fipo(x) Then found(138) = 1
                    If Val(v(2)) & Val(v(3)) = frpo(x) & fipo(x) Then found(139) = 1
                    If Val(v(3)) & Val(v(4)) = frpo(x) & fipo(x) Then found(140) = 1
                    If Val(v(4)) & Val(v(5)) = frpo(x) & fipo(x) Then found(141) = 1
                    If Val(v(1)) & Val(v(2)) = fpo(x) & tpo(x) Then found(142) = 1
                    If Val(v(2)) & Val(v(3)) = fpo(x) & tpo(x) Then found(143) = 1
                    If Val(v(3)) & Val(v(4)) = fpo(x) & tpo(x) Then found(144) = 1
                    If Val(v(4)) & Val(v(5)) = fpo(x) & tpo(x) Then found(145) = 1
                    If Val(v(1)) & Val(v(2)) = spo(x) & frpo(x) Then found(146) = 1
                    If Val(v(2)) & Val(v(3)) = spo(x) & frpo(x) Then found(147) = 1
                    If Val(v(3)) & Val(v(4)) = spo(x) & frpo(x) Then found(148) = 1
                    If Val(v(4)) & Val(v(5)) = spo(x) & frpo(x) Then found(149) = 1
                    If Val(v(1)) & Val(v(2)) = tpo(x) & fipo(x) Then found(150) = 1
                    If Val(v(2)) & Val(v(3)) = tpo(x) & fipo(x) Then found(151) = 1
                    If Val(v(3)) & Val(v(4)) = tpo(x) & fipo(x) Then found(152) = 1
                    If Val(v(4)) & Val(v(5)) = tpo(x) & fipo(x) Then found(153) = 1
                    If Val(v(1)) & Val(v(2)) = fpo(x) & frpo(x) Then found(154) = 1
                    If Val(v(2)) & Val(v(3)) = fpo(x) & frpo(x) Then found(155) = 1
                    If Val(v(3)) & Val(v(4)) = fpo(x) & frpo(x) Then found(156) = 1
                    If Val(v(4)) & Val(v(5)) = fpo(x) & frpo(x) Then found(157) = 1
                    If Val(v(1)) & Val(v(2)) = spo(x) & fipo(x) Then found(158) = 1
                    If Val(v(2)) & Val(v(3)) = spo(x) & fipo(x) Then found(159) = 1
                    If Val(v(3)) & Val(v(4)) = spo(x) & fipo(x) Then found(160) = 1
                    If Val(v(4)) & Val(v(5)) = spo(x) & fipo(x) Then found(161) = 1
                    If Val(v(1)) & Val(v(2)) = fpo(x) & fipo(x) Then found(162) = 1
                    If Val(v(2)) & Val(v(3)) = fpo(x) & fipo(x) Then found(163) = 1
                    If Val(v(3)) & Val(v(4)) = fpo(x) & fipo(x) Then found(164) = 1
                    If Val(v(4)) & Val(v(5)) = fpo(x) & fipo(x) Then found(165) = 1
                    ' Flags 166 to 188 use three-, four- and five-field windows against the joined
                    ' fpo to fipo values at rank x.
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = fpo(x) & spo(x) & tpo(x) Then found(166) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = fpo(x) & spo(x) & tpo(x) Then found(167) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = fpo(x) & spo(x) & tpo(x) Then found(168) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = spo(x) & tpo(x) & frpo(x) Then found(169) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = spo(x) & tpo(x) & frpo(x) Then found(170) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = spo(x) & tpo(x) & frpo(x) Then found(171) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = tpo(x) & frpo(x) & fipo(x) Then found(172) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = tpo(x) & frpo(x) & fipo(x) Then found(173) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = tpo(x) & frpo(x) & fipo(x) Then found(174) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = fpo(x) & tpo(x) & frpo(x) Then found(175) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = fpo(x) & tpo(x) & frpo(x) Then found(176) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = fpo(x) & tpo(x) & frpo(x) Then found(177) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = fpo(x) & tpo(x) & fipo(x) Then found(178) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = fpo(x) & tpo(x) & fipo(x) Then found(179) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = fpo(x) & tpo(x) & fipo(x) Then found(180) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = spo(x) & tpo(x) & fipo(x) Then found(181) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = spo(x) & tpo(x) & fipo(x) Then found(182) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = spo(x) & tpo(x) & fipo(x) Then found(183) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) & Val(v(4)) = fpo(x) & spo(x) & tpo(x) & frpo(x) Then found(184) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) & Val(v(5)) = fpo(x) & spo(x) & tpo(x) & frpo(x) Then found(185) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) & Val(v(4)) = spo(x) & tpo(x) & frpo(x) & fipo(x) Then found(186) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) & Val(v(5)) = spo(x) & tpo(x) & frpo(x) & fipo(x) Then found(187) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) & Val(v(4)) & Val(v(5)) = fpo(x) & spo(x) & tpo(x) & frpo(x) & fipo(x) Then found(188) = 1

                    ' From flag 189 on, the same fpo to fipo windows are tested again. Each tested
                    ' flag gets its own Save1 entry below, so a match here can lower the score a
                    ' second time.
                    If Val(v(1)) & Val(v(2)) = fpo(x) & spo(x) Then found(189) = 1
                    If Val(v(2)) & Val(v(3)) = fpo(x) & spo(x) Then found(190) = 1
                    If Val(v(3)) & Val(v(4)) = fpo(x) & spo(x) Then found(191) = 1
                    If Val(v(4)) & Val(v(5)) = fpo(x) & spo(x) Then found(192) = 1
                    If Val(v(1)) & Val(v(2)) = spo(x) & tpo(x) Then found(193) = 1
                    If Val(v(2)) & Val(v(3)) = spo(x) & tpo(x) Then found(194) = 1
                    If Val(v(3)) & Val(v(4)) = spo(x) & tpo(x) Then found(195) = 1
                    If Val(v(4)) & Val(v(5)) = spo(x) & tpo(x) Then found(196) = 1
                    If Val(v(1)) & Val(v(2)) = tpo(x) & frpo(x) Then found(197) = 1
                    If Val(v(2)) & Val(v(3)) = tpo(x) & frpo(x) Then found(198) = 1
                    If Val(v(3)) & Val(v(4)) = tpo(x) & frpo(x) Then found(199) = 1
                    If Val(v(4)) & Val(v(5)) = tpo(x) & frpo(x) Then found(200) = 1
                    If Val(v(1)) & Val(v(2)) = frpo(x) & fipo(x) Then found(201) = 1
                    If Val(v(2)) & Val(v(3)) = frpo(x) & fipo(x) Then found(202) = 1
                    If Val(v(3)) & Val(v(4)) = frpo(x) & fipo(x) Then found(203) = 1
                    If Val(v(4)) & Val(v(5)) = frpo(x) & fipo(x) Then found(204) = 1
                    If Val(v(1)) & Val(v(2)) = fpo(x) & tpo(x) Then found(205) = 1
                    If Val(v(2)) & Val(v(3)) = fpo(x) & tpo(x) Then found(206) = 1
                    If Val(v(3)) & Val(v(4)) = fpo(x) & tpo(x) Then found(207) = 1
                    If Val(v(4)) & Val(v(5)) = fpo(x) & tpo(x) Then found(208) = 1
                    If Val(v(1)) & Val(v(2)) = spo(x) & frpo(x) Then found(209) = 1
                    If Val(v(2)) & Val(v(3)) = spo(x) & frpo(x) Then found(210) = 1
                    If Val(v(3)) & Val(v(4)) = spo(x) & frpo(x) Then found(211) = 1
                    If Val(v(4)) & Val(v(5)) = spo(x) & frpo(x) Then found(212) = 1
                    If Val(v(1)) & Val(v(2)) = tpo(x) & fipo(x) Then found(213) = 1
                    If Val(v(2)) & Val(v(3)) = tpo(x) & fipo(x) Then found(214) = 1
                    If Val(v(3)) & Val(v(4)) = tpo(x) & fipo(x) Then found(215) = 1
                    If Val(v(4)) & Val(v(5)) = tpo(x) & fipo(x) Then found(216) = 1
                    If Val(v(1)) & Val(v(2)) = fpo(x) & frpo(x) Then found(217) = 1
                    If Val(v(2)) & Val(v(3)) = fpo(x) & frpo(x) Then found(218) = 1
                    If Val(v(3)) & Val(v(4)) = fpo(x) & frpo(x) Then found(219) = 1
                    If Val(v(4)) & Val(v(5)) = fpo(x) & frpo(x) Then found(220) = 1
                    If Val(v(1)) & Val(v(2)) = spo(x) & fipo(x) Then found(221) = 1
                    If Val(v(2)) & Val(v(3)) = spo(x) & fipo(x) Then found(222) = 1
                    If Val(v(3)) & Val(v(4)) = spo(x) & fipo(x) Then found(223) = 1
                    If Val(v(4)) & Val(v(5)) = spo(x) & fipo(x) Then found(224) = 1
                    If Val(v(1)) & Val(v(2)) = fpo(x) & fipo(x) Then found(225) = 1
                    If Val(v(2)) & Val(v(3)) = fpo(x) & fipo(x) Then found(226) = 1
                    If Val(v(3)) & Val(v(4)) = fpo(x) & fipo(x) Then found(227) = 1
                    If Val(v(4)) & Val(v(5)) = fpo(x) & fipo(x) Then found(228) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = fpo(x) & spo(x) & tpo(x) Then found(229) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = fpo(x) & spo(x) & tpo(x) Then found(210) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = fpo(x) & spo(x) & tpo(x) Then found(211) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = spo(x) & tpo(x) & frpo(x) Then found(212) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = spo(x) & tpo(x) & frpo(x) Then found(213) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = spo(x) & tpo(x) & frpo(x) Then found(214) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = tpo(x) & frpo(x) & fipo(x) Then found(215) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = tpo(x) & frpo(x) & fipo(x) Then found(216) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = tpo(x) & frpo(x) & fipo(x) Then found(217) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = fpo(x) & tpo(x) & frpo(x) Then found(218) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = fpo(x) & tpo(x) & frpo(x) Then found(219) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = fpo(x) & tpo(x) & frpo(x) Then found(220) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = fpo(x) & tpo(x) & fipo(x) Then found(221) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = fpo(x) & tpo(x) & fipo(x) Then found(222) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = fpo(x) & tpo(x) & fipo(x) Then found(223) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) = spo(x) & tpo(x) & fipo(x) Then found(224) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) = spo(x) & tpo(x) & fipo(x) Then found(225) = 1
                    If Val(v(3)) & Val(v(4)) & Val(v(5)) = spo(x) & tpo(x) & fipo(x) Then found(226) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) & Val(v(4)) = fpo(x) & spo(x) & tpo(x) & frpo(x) Then found(227) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) & Val(v(5)) = fpo(x) & spo(x) & tpo(x) & frpo(x) Then found(228) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) & Val(v(4)) = spo(x) & tpo(x) & frpo(x) & fipo(x) Then found(229) = 1
                    If Val(v(2)) & Val(v(3)) & Val(v(4)) & Val(v(5)) = spo(x) & tpo(x) & frpo(x) & fipo(x) Then found(230) = 1
                    If Val(v(1)) & Val(v(2)) & Val(v(3)) & Val(v(4)) & Val(v(5)) = fpo(x) & spo(x) & tpo(x) & frpo(x) & fipo(x) Then found(231) = 1

                    'Test to see if the numbers are skips
                    If Val(v(1)) = p1(x) Then Matched_Numbers_Total = Matched_Numbers_Total + 1
                    ' Each column list holds distinct values, so a field can equal its list entry
                    ' for at most one x. The total therefore ends between 0 and 5. Example: if
                    ' v(1) is "03" and 3 is among p1(1) to p1(10), one is added.
                    If Val(v(2)) = p2(x) Then Matched_Numbers_Total = Matched_Numbers_Total + 1
                    If Val(v(3)) = p3(x) Then Matched_Numbers_Total = Matched_Numbers_Total + 1
                    If Val(v(4)) = p4(x) Then Matched_Numbers_Total = Matched_Numbers_Total + 1
                    If Val(v(5)) = p5(x) Then Matched_Numbers_Total = Matched_Numbers_Total + 1

                Next

                'Save the filters
                Save1(1) = found(1) <= 1
                ' Save1(k) turns flag k into a pass. An entry written as found(k) = 0 is True only
                ' when test k never matched this line.
                Save1(2) = found(2) = 0
                Save1(3) = found(3) = 0
                Save1(4) = found(4) = 0
                Save1(5) = found(5) = 0
                Save1(6) = found(6) = 0
                Save1(7) = found(7) = 0
                Save1(8) = found(8) <= 1
                Save1(9) = found(9) = 0
                Save1(10) = found(10) = 0
                Save1(11) = found(11) = 0
                Save1(12) = found(12) = 0
                Save1(13) = found(13) = 0
                Save1(14) = found(14) = 0
                Save1(15) = found(15) = 0
                Save1(16) = found(16) = 0
                Save1(17) = found(17) = 0
                Save1(18) = found(18) = 0
                Save1(19) = found(19) = 0
                Save1(20) = found(20) = 0
                Save1(21) = found(21) = 0
                Save1(22) = found(22) = 0
                Save1(23) = found(23) = 0
                Save1(24) = found(24) = 0
                Save1(25) = found(25) = 0
                Save1(26) = found(26) = 0
                Save1(27) = found(27) = 0
                Save1(28) = found(28) = 0
                Save1(29) = found(29) = 0
                Save1(30) = found(30) = 0
                Save1(31) = found(31) = 0
                Save1(32) = found(32) = 0
                Save1(33) = found(33) = 0
                Save1(34) = found(34) = 0
                Save1(35) = found(35) = 0
                Save1(36) = found(36) = 0
                Save1(37) = found(37) = 0
                Save1(38) = found(38) = 0
                Save1(39) = found(39) = 0
                Save1(40) = found(40) = 0
                Save1(41) = found(41) = 0
                Save1(42) = found(42) = 0
                Save1(43) = found(43) = 0
                Save1(44) = found(44) = 0
                Save1(45) = found(45) = 0
                Save1(46) = found(46) = 0
                Save1(47) = found(47) = 0
                Save1(48) = found(48) = 0
                Save1(49) = found(49) = 0
                Save1(50) = found(50) = 0
                Save1(51) = found(51) = 0
                Save1(52) = found(52) = 0
                Save1(53) = found(53) = 0
                Save1(54) = found(54) = 0
                Save1(55) = found(55) = 0
                Save1(56) = found(56) = 0
                Save1(57) = found(57) = 0
                Save1(58) = found(58) = 0
                Save1(59) = found(59) = 0
                Save1(60) = found(60) = 0
                Save1(61) = found(61) = 0
                Save1(62) = found(62) = 0
                Save1(63) = found(63) = 0
                Save1(64) = found(64) = 0
                Save1(65) = found(65) = 0
                Save1(66) = found(66) = 0
                Save1(67) = found(67) <= 1
                Save1(68) = found(68) = 0
                Save1(69) = found(69) = 0
                Save1(70) = found(70) = 0
                Save1(71) = found(71) = 0
                Save1(72) = found(72) = 0
                Save1(73) = found(73) = 0
                Save1(74) = found(74) = 0
                Save1(75) = found(75) = 0
                Save1(76) = found(76) = 0
                Save1(77) = found(77) = 0
                Save1(78) = found(78) = 0
                Save1(79) = found(79) = 0
                Save1(80) = found(80) = 0
                Save1(81) = found(81) = 0
                Save1(82) = found(82) = 0
                Save1(83) = found(83) = 0
                Save1(84) = found(84) = 0
                Save1(85) = found(85) = 0
                Save1(86) = found(86) = 0
                Save1(87) = found(87) = 0
                Save1(88) = found(88) = 0
                Save1(89) = found(89) = 0
                Save1(90) = found(90) = 0
                Save1(91) = found(91) = 0
                Save1(92) = found(92) = 0
                Save1(93) = found(93) = 0
                Save1(94) = found(94) = 0
                Save1(95) = found(95) = 0
                Save1(96) = found(96) = 0
                Save1(97) = found(97) = 0
                Save1(98) = found(98) = 0
                Save1(99) = found(99) = 0
                Save1(100) = found(100) = 0
                Save1(101) = found(101) = 0
                Save1(102) = found(102) = 0
                Save1(103) = found(103) = 0
                Save1(104) = found(104) = 0
                Save1(105) = found(105) = 0
                Save1(106) = found(106) = 0
                Save1(107) = found(107) = 0
                Save1(108) = found(108) = 0
                Save1(109) = found(109) = 0
                Save1(110) = found(110) = 0
                Save1(111) = found(111) = 0
                Save1(112) = found(112) = 0
                Save1(113) = found(113) = 0
                Save1(114) = found(114) = 0
                Save1(115) = found(115) = 0
                Save1(116) = found(116) = 0
                Save1(117) = found(117) = 0
                Save1(118) = found(118) = 0
                Save1(119) = found(119) = 0
                Save1(120) = found(120) = 0
                Save1(121) = found(121) = 0
                Save1(122) = found(122) = 0
                Save1(123) = found(123) = 0
                Save1(124) = found(124) = 0
                Save1(125) = found(125) = 0
                Save1(126) = found(126) = 0
                Save1(127) = found(127) = 0
                Save1(128) = found(128) = 0
                Save1(129) = found(129) = 0
                Save1(130) = found(130) = 0
                Save1(131) = found(131) = 0
                Save1(132) = found(132) = 0
                Save1(133) = found(133) = 0
                Save1(134) = found(134) = 0
                Save1(135) = found(135) = 0
                Save1(136) = found(136) = 0
                Save1(137) = found(137) = 0
                Save1(138) = found(138) = 0
                Save1(139) = found(139) = 0
                Save1(140) = found(140) = 0
                Save1(141) = found(141) = 0
                Save1(142) = found(142) = 0
                Save1(143) = found(143) = 0
                Save1(144) = found(144) = 0
                Save1(145) = found(145) = 0
                Save1(146) = found(146) = 0
                Save1(147) = found(147) = 0
                Save1(148) = found(148) = 0
                Save1(149) = found(149) = 0
                Save1(150) = found(150) = 0
                Save1(151) = found(151) = 0
                Save1(152) = found(152) = 0
                Save1(153) = found(153) = 0
                Save1(154) = found(154) = 0
                Save1(155) = found(155) = 0
                Save1(156) = found(156) = 0
                Save1(157) = found(157) = 0
                Save1(158) = found(158) = 0
                Save1(159) = found(159) = 0
                Save1(160) = found(160) = 0
                Save1(161) = found(161) = 0
                Save1(162) = found(162) = 0
                Save1(163) = found(163) = 0
                Save1(164) = found(164) = 0
                Save1(165) = found(165) = 0
                Save1(166) = found(166) = 0
                Save1(167) = found(167) = 0
                Save1(168) = found(168) = 0
                Save1(169) = found(169) = 0
                Save1(170) = found(170) = 0
                Save1(171) = found(171) = 0
                Save1(172) = found(172) = 0
                Save1(173) = found(173) = 0
                Save1(174) = found(174) = 0
                Save1(175) = found(175) = 0
                Save1(176) = found(176) = 0
                Save1(177) = found(177) = 0
                Save1(178) = found(178) = 0
                Save1(179) = found(179) = 0
                Save1(180) = found(180) = 0
                Save1(181) = found(181) = 0
                Save1(182) = found(182) = 0
                Save1(183) = found(183) = 0
                Save1(184) = found(184) = 0
                Save1(185) = found(185) = 0
                Save1(186) = found(186) = 0
                Save1(187) = found(187) = 0
                Save1(188) = found(188) = 0
                Save1(189) = found(189) = 0
                Save1(190) = found(190) = 0
                Save1(191) = found(191) = 0
                Save1(192) = found(192) = 0
                Save1(193) = found(193) = 0
                Save1(194) = found(194) = 0
                Save1(195) = found(195) = 0
                Save1(196) = found(196) = 0
                Save1(197) = found(197) = 0
                Save1(198) = found(198) = 0
                Save1(199) = found(199) = 0
                Save1(200) = found(200) = 0
                Save1(201) = found(201) = 0
                Save1(202) = found(202) = 0
                Save1(203) = found(203) = 0
                Save1(204) = found(204) = 0
                Save1(205) = found(205) = 0
                Save1(206) = found(206) = 0
                Save1(207) = found(207) = 0
                Save1(208) = found(208) = 0
                Save1(209) = found(209) = 0
                Save1(210) = found(210) = 0
                Save1(211) = found(211) = 0
                Save1(212) = found(212) = 0
                Save1(213) = found(213) = 0
                Save1(214) = found(214) = 0
                Save1(215) = found(215) = 0
                Save1(216) = found(216) = 0
                Save1(217) = found(217) = 0
                Save1(218) = found(218) = 0
                Save1(219) = found(219) = 0
                Save1(220) = found(220) = 0
                Save1(221) = found(221) = 0
                Save1(222) = found(222) = 0
                Save1(223) = found(223) = 0
                Save1(224) = found(224) = 0
                Save1(225) = found(225) = 0
                Save1(226) = found(226) = 0
                Save1(227) = found(227) = 0
                Save1(228) = found(228) = 0
                Save1(229) = found(229) = 0
                Save1(230) = found(230) = 0
                Save1(231) = found(231) = 0
                ' The last entry passes when at most three of the five fields matched their column
                ' lists. Four matches make it False and cost the line one point.
                Save1(232) = Matched_Numbers_Total <= 3

                'Single Sorted Key Number
                For x = 1 To 232
                    ' The score is the number of passed entries, from 0 to 232. A line that
                    ' matched only seven tests scores 225.
                    If Save1(x) = True Then Skip_Total = Skip_Total + 1
                Next

                'Write the search results to the Answer file
                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then 'Save the data to the same folder, not the filters folder
                    Dim AnswerFileNm As String = My.Application.Info.DirectoryPath & "/Database/Answers/Filter28.txt"
                    ' The writer is opened in append mode and closed for each line, so the answer
                    ' file grows by one row per line scored.
                    Dim AnswerFile As New StreamWriter(AnswerFileNm, True)
                    AnswerFile.Write(CStr(Skip_Total) & " " & vbCrLf)
                    AnswerFile.Close()
                End If

                'Test Mode File Save
                If Test_Mode = True Then
                    'Save the filters that found no match.
                    For x = 1 To 232
                        ' Writes one row per failed entry: the score, the entry number, then the
                        ' match count. For example, "228 40 2" means entry 40 failed on a line
                        ' scoring 228 with two field matches.
                        If Save1(x) = False Then
                            Dim Failed_Save As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter28.txt"
                            Dim Failed_Save_Results As New StreamWriter(Failed_Save, True)
                            Failed_Save_Results.Write(CStr(Skip_Total) & " " & CStr(x) & " " & Matched_Numbers_Total & vbCrLf)
                            Failed_Save_Results.Close()
                        End If
                    Next

                    Dim strPathPrevious As String = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter28.txt"
                    Dim Previous As New StreamWriter(strPathPrevious, True)
                    ' Writes one row per scored line: the score, three spaces, then the five
                    ' fields as read.
                    Previous.Write(CStr(Skip_Total) & "   " & v(1) & " " & v(2) & " " & v(3) & " " & v(4) & " " & v(5) & vbCrLf)
                    Previous.Close()
                    Application.DoEvents()
                End If

                ' In Smart List mode without AutoSetA, each line's score is shown in a message
                ' box, which blocks the loop until it is closed. Otherwise SATM(28) is overwritten
                ' for each line, so it ends holding the last line's score.
                If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else
                    SATM(28) = CStr(Skip_Total)
                    ASAF = True
                End If

                ' Both bounds are inclusive and read with Val, so empty text counts as 0. With
                ' bounds 225 and 232, a score of 228 is kept and 224 is dropped. If the lower
                ' bound is above the upper one, no line is kept.
                If Skip_Total >= Val(SetAnswers.sAF28.Text) AndAlso Skip_Total <= Val(SetAnswers.sAF28b.Text) Then 'Keep

                    Next_File = True 'Copy file to the filters folder
                    frmSYDEDEX.lblMatch.Text = "Match"
                    ResultsSave = ResultsSave + 1
                    ' Rebuilds the line with single spaces between fields. Two-character fields
                    ' therefore keep the same offsets that the Mid calls above read, which lets
                    ' the next stage parse this output the same way.
                    output_file(ResultsSave) = v(1) & " " & v(2) & " " & v(3) & " " & v(4) & " " & v(5) & " " & v(6)

                    ' Ft counts kept lines, and lblFT shows it after each keep.
                    frmSYDEDEX.Ft += 1
                    frmSYDEDEX.lblFT.Text = frmSYDEDEX.Ft
                Else
                    ' Fnm counts dropped lines, shown in lblFNM.
                    Fnm += 1
                    With frmSYDEDEX
                        .lblMatch.Text = "No Match"
                        .lblFNM.Text = Fnm
                        ' lblDT counts down once per dropped draw, so after the run it holds the
                        ' number of kept draws (or, when none is kept, the input's count again, see
                        ' below). The next step reads it back as its FileLength.
                        .lblDT.Text = Val(.lblDT.Text) - 1
                    End With
                End If

                'Reset the filters
                Skip_Total = 0
                ' Every per-line tally and all 232 flags and passes are cleared, so the next line
                ' is scored from zero.
                Skip_Total_TM = 0
                Matched_Numbers_Total = 0
                For x = 1 To 232
                    found(x) = 0
                    Save1(x) = False
                Next

                'Program run-time information for the user and display.
                SavePlace += 1

                With frmSYDEDEX.PBarMain 'Update the main progress bar
                    ' The bar is set for each line with FileLength as its maximum and the lines
                    ' read so far as its value.
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = i
                End With
                Application.DoEvents()
                With frmSYDEDEX
                    ' The last line scored is echoed field by field on the form.
                    .lblB1.Text = v(1)
                    .lblB2.Text = v(2)
                    .lblB3.Text = v(3)
                    .lblB4.Text = v(4)
                    .lblB5.Text = v(5)
                    .lblB6.Text = v(6)
                End With

                SavePlace = 0

                'Display the remaining time in 00:00:00 format. No milliseconds.
                frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
            Loop
        End Using

        'Only save the file if Smart List in not active.
        If Not frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked AndAlso Not frmSYDEDEX.chkBoxTM.CheckState = CheckState.Checked Then
            ' Saving is skipped in both Smart List and test mode. In those modes only the answer
            ' file, the logs or the message box carry results.
            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Saving Results..."
            ' Opens in append mode. In this mode the file was deleted before the loop, so only
            ' this run's kept lines end up in it, rows 1 to ResultsSave.
            Dim sw As New StreamWriter(Path & FilterFileSave, True)
            For x = 1 To ResultsSave
                ' Writes kept rows in the order they were kept, which is input order.
                sw.WriteLine(output_file(x))
                With frmSYDEDEX.PBarMain 'Show the progress of saving the file
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                End With
                ' Each row is released right after it is written, and DoEvents lets the progress
                ' bar repaint during long saves.
                output_file(x) = Nothing
                Application.DoEvents()
            Next
            ' Close flushes the writer's buffer. Without it, the last rows could stay unwritten
            ' when the next stage opens this file.
            sw.Close()
        End If

        'Ready to start the next file. A stage that keeps no draw leaves the next stage on this
        ' same input, so lblDT, counted down to 0, is put back to the input's count.
        If Next_File = True Then
            ' If anything was kept, the next stage reads this output. For example, stage 5 moves
            ' to 6, which reads lotto_filter5.txt. If nothing was kept, FilterNumber stays put, so
            ' the next stage reads the same input again.
            FilterNumber = FilterNumber + 1
        Else
            frmSYDEDEX.lblDT.Text = FileLength
        End If


        'Finished.
        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."

        'Clean up all arrays used in the program.
        lotto = Nothing 'Standard Array
        ' The large arrays are released before the start handler is called below, since that call
        ' runs inside this constructor.
        output_file = Nothing 'Program array
        found = Nothing 'Program array
        Application.DoEvents()

        'Next Filter Automation Testing
        With frmSYDEDEX
            .lblFilterName.Text = "Finished..."
            .Label5.Text = "Finished..."
            .lblMatch.Text = "..."
            .picWait.Visible = False
            ' Calls the form's start handler directly, with no sender. It runs to completion
            ' before this constructor returns, using the FilterNumber and lblDT values left behind
            ' above.
            .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With

    End Sub

End Class
End Namespace
