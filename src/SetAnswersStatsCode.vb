''' <summary>
''' Counts answers in 29 shared answer arrays and shows the results in two grids, one with counts
''' and one with percentages. For each set, it takes every slot up to a fixed last slot and counts
''' how many filled elements of that set equal the slot's answer. The count goes into stcN and the
''' matched answer into yN. After the previous-filter count call and the counting, it names 29
''' columns on both grids. It then turns counts for slots 1 to 25 into percentages of
''' CountTotalPrevious in paN, appends ten rows to each grid, and styles both grids. Every array,
''' counter (x, y, i) and form used here is shared state from outside the method.
''' </summary>
Public Class SetAnswersStatsCode
    ''' <summary>
    ''' Takes no arguments and returns nothing; all input and output goes through the shared arrays
    ''' and the two forms' grids. Counts are added with += onto whatever stcN already holds, and
    ''' rows are appended with Rows.Add, because nothing in this method clears the arrays or the
    ''' grids first.
    ''' </summary>
    Sub SetStatsCode()

        '******************************************
        '** Find Count of Previous Filters Users **
        '******************************************

        Call DbCountPrevious(FilterFilePrevious)

        '***********************
        '** Find Set 1 Answers**
        '***********************

        y = 1
        ' Do ... Loop Until runs the body once before testing, so even a one-slot set is scanned.
        ' Here the test ends after y = 1, so set 1 has a single slot. Every set block below has
        ' this same shape and differs only in its arrays and its last slot.
        Do
            ' The same progress text is assigned on each pass. It only shows on screen once
            ' DoEvents lets the form repaint.
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (1 of 29)"

            ' With only slot 1 in play, stc1(1) becomes the number of filled elements of saTMAA1
            ' equal to slot 1's answer. Slot 1 is itself one of those elements, so a filled,
            ' numeric slot 1 contributes at least 1.
            For Each Answer As Integer In saTMAA1.Where(Function(a) a IsNot Nothing)
                ' The two sides are converted differently. Val reads the leading numeric part of
                ' slot y, while Answer is the element converted to Integer. A slot holding "12"
                ' matches every element that converts to 12.
                If Val(saTMAA1(y)) = Answer Then
                    stc1(y) += 1
                    ' yN(y) is written only when some element matches. A slot with no match keeps
                    ' whatever yN(y) held before, and repeated matches just write the same value
                    ' again.
                    y1(y) = saTMAA1(y)
                End If

            Next Answer
            ' Runs once per slot, after the whole array has been scanned for that slot. The form
            ' can repaint the label and respond to input between slots, but not during a scan.
            Application.DoEvents()
            ' Moving to the next slot resets nothing. The running counts for earlier slots stay in
            ' stc1 and y1.
            y += 1
        Loop Until y > 1

        '***********************
        '** Find Set 2 Answers**
        '***********************

        y = 1
        ' Set 2 covers slots 1 to 34. The whole filled part of saTMAA2 is scanned once per slot,
        ' so the work is 34 times the number of filled elements.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (2 of 29)"

            ' For Each converts every answer read into saTMAA2 to Integer, skipping the slots no
            ' file line filled, and compares it with Val of slot y. So stc2(y) ends up as the
            ' number of answers equal to the one in slot y. Example: if slots 1 to 3 hold 3, 3, 5 and no other element
            ' matches, then stc2(1)=2, stc2(2)=2 and stc2(3)=1.
            For Each Answer As Integer In saTMAA2.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA2(y)) = Answer Then
                    stc2(y) += 1
                    y2(y) = saTMAA2(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 34

        '***********************
        '** Find Set 3 Answers**
        '***********************

        y = 1
        ' Set 3 covers slots 1 to 22, with the same per-slot scan of saTMAA3.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (3 of 29)"

            For Each Answer As Integer In saTMAA3.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA3(y)) = Answer Then
                    stc3(y) += 1
                    y3(y) = saTMAA3(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 22

        '***********************
        '** Find Set 4 Answers**
        '***********************

        y = 1
        ' Set 4 covers slots 1 to 12.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (4 of 29)"

            For Each Answer As Integer In saTMAA4.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA4(y)) = Answer Then
                    stc4(y) += 1
                    y4(y) = saTMAA4(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 12

        '***********************
        '** Find Set 5 Answers**
        '***********************

        y = 1
        ' Set 5 covers slots 1 to 35.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (5 of 29)"

            For Each Answer As Integer In saTMAA5.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA5(y)) = Answer Then
                    stc5(y) += 1
                    y5(y) = saTMAA5(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 35

        '***********************
        '** Find Set 6 Answers**
        '***********************

        y = 1
        ' Set 6 covers slots 1 to 100, so saTMAA6 is scanned 100 times.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (6 of 29)"

            For Each Answer As Integer In saTMAA6.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA6(y)) = Answer Then
                    stc6(y) += 1
                    y6(y) = saTMAA6(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 100

        '***********************
        '** Find Set 7 Answers**
        '***********************

        y = 1
        ' Set 7 covers slots 1 to 41.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (7 of 29)"

            For Each Answer As Integer In saTMAA7.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA7(y)) = Answer Then
                    stc7(y) += 1
                    y7(y) = saTMAA7(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 41

        '***********************
        '** Find Set 8 Answers**
        '***********************

        y = 1
        ' Set 8 covers slots 1 to 13.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (8 of 29)"

            For Each Answer As Integer In saTMAA8.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA8(y)) = Answer Then
                    stc8(y) += 1
                    y8(y) = saTMAA8(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 13

        '***********************
        '** Find Set 9 Answers**
        '***********************

        y = 1
        ' Set 9 covers slots 1 to 129, so saTMAA9 is scanned 129 times.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (9 of 29)"

            For Each Answer As Integer In saTMAA9.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA9(y)) = Answer Then
                    stc9(y) += 1
                    y9(y) = saTMAA9(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 129

        '***********************
        '** Find Set 10 Answers**
        '***********************

        y = 1
        ' Set 10 covers slots 1 to 32.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (10 of 29)"

            For Each Answer As Integer In saTMAA10.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA10(y)) = Answer Then
                    stc10(y) += 1
                    y10(y) = saTMAA10(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 32

        '***********************
        '** Find Set 11 Answers**
        '***********************

        y = 1
        ' Set 11 covers slots 1 to 17.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (11 of 29)"

            For Each Answer As Integer In saTMAA11.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA11(y)) = Answer Then
                    stc11(y) += 1
                    y11(y) = saTMAA11(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 17

        '***********************
        '** Find Set 12 Answers**
        '***********************

        y = 1
        ' Set 12 covers slots 1 to 7.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (12 of 29)"

            For Each Answer As Integer In saTMAA12.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA12(y)) = Answer Then
                    stc12(y) += 1
                    y12(y) = saTMAA12(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 7

        '***********************
        '** Find Set 13 Answers**
        '***********************

        y = 1
        ' Set 13 covers slots 1 to 17.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (13 of 29)"

            For Each Answer As Integer In saTMAA13.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA13(y)) = Answer Then
                    stc13(y) += 1
                    y13(y) = saTMAA13(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 17

        '***********************
        '** Find Set 14 Answers**
        '***********************

        y = 1
        ' Like set 1, set 14 has a single slot, so only stc14(1) and y14(1) can change here.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (14 of 29)"

            For Each Answer As Integer In saTMAA14.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA14(y)) = Answer Then
                    stc14(y) += 1
                    y14(y) = saTMAA14(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 1

        '***********************
        '** Find Set 15 Answers**
        '***********************

        y = 1
        ' Set 15 covers slots 1 and 2.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (15 of 29)"

            For Each Answer As Integer In saTMAA15.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA15(y)) = Answer Then
                    stc15(y) += 1
                    y15(y) = saTMAA15(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 2

        '***********************
        '** Find Set 16 Answers**
        '***********************

        y = 1
        ' Set 16 covers slots 1 and 2.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (16 of 29)"

            For Each Answer As Integer In saTMAA16.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA16(y)) = Answer Then
                    stc16(y) += 1
                    y16(y) = saTMAA16(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 2

        '***********************
        '** Find Set 17 Answers**
        '***********************

        y = 1
        ' Set 17 covers slots 1 to 5.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (17 of 29)"

            For Each Answer As Integer In saTMAA17.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA17(y)) = Answer Then
                    stc17(y) += 1
                    y17(y) = saTMAA17(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 5

        '***********************
        '** Find Set 18 Answers**
        '***********************

        y = 1
        ' Set 18 has a single slot. In the row loop further down, y18 gets a fixed "1" on every
        ' row, so the answer stored here does not reach the grids, though stc18 still does.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (18 of 29)"

            For Each Answer As Integer In saTMAA18.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA18(y)) = Answer Then
                    stc18(y) += 1
                    y18(y) = saTMAA18(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 1

        '***********************
        '** Find Set 19 Answers**
        '***********************

        y = 1
        ' Set 19 covers slots 1 to 29.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (19 of 29)"

            For Each Answer As Integer In saTMAA19.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA19(y)) = Answer Then
                    stc19(y) += 1
                    y19(y) = saTMAA19(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 29

        '***********************
        '** Find Set 20 Answers**
        '***********************

        y = 1
        ' Set 20 covers slots 1 to 12.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (20 of 29)"

            For Each Answer As Integer In saTMAA20.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA20(y)) = Answer Then
                    stc20(y) += 1
                    y20(y) = saTMAA20(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 12

        '***********************
        '** Find Set 21 Answers**
        '***********************

        y = 1
        ' Set 21 has the longest range, slots 1 to 324. The filled part of saTMAA21 is scanned 324
        ' times, with one DoEvents between scans.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (21 of 29)"

            For Each Answer As Integer In saTMAA21.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA21(y)) = Answer Then
                    stc21(y) += 1
                    y21(y) = saTMAA21(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 324

        '***********************
        '** Find Set 22 Answers**
        '***********************

        y = 1
        ' Set 22 covers slots 1 to 42.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (22 of 29)"

            For Each Answer As Integer In saTMAA22.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA22(y)) = Answer Then
                    stc22(y) += 1
                    y22(y) = saTMAA22(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 42

        '***********************
        '** Find Set 23 Answers**
        '***********************

        y = 1
        ' Set 23 covers slots 1 to 24.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (23 of 29)"

            For Each Answer As Integer In saTMAA23.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA23(y)) = Answer Then
                    stc23(y) += 1
                    y23(y) = saTMAA23(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 24

        '***********************
        '** Find Set 24 Answers**
        '***********************

        y = 1
        ' Set 24 covers slots 1 to 3.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (24 of 29)"

            For Each Answer As Integer In saTMAA24.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA24(y)) = Answer Then
                    stc24(y) += 1
                    y24(y) = saTMAA24(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 3

        '***********************
        '** Find Set 25 Answers**
        '***********************

        y = 1
        ' Set 25 covers slots 1 to 3. The row loop later replaces y25 and pa25 with fixed values
        ' on every row, so only stc25 from here reaches the grids.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (25 of 29)"

            For Each Answer As Integer In saTMAA25.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA25(y)) = Answer Then
                    stc25(y) += 1
                    y25(y) = saTMAA25(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 3

        '***********************
        '** Find Set 26 Answers**
        '***********************

        y = 1
        ' Set 26 covers slots 1 to 7.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (26 of 29)"

            For Each Answer As Integer In saTMAA26.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA26(y)) = Answer Then
                    stc26(y) += 1
                    y26(y) = saTMAA26(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 7

        '***********************
        '** Find Set 27 Answers**
        '***********************

        y = 1
        ' Set 27 covers slots 1 and 2.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (27 of 29)"

            For Each Answer As Integer In saTMAA27.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA27(y)) = Answer Then
                    stc27(y) += 1
                    y27(y) = saTMAA27(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 2

        '***********************
        '** Find Set 28 Answers**
        '***********************

        y = 1
        ' Set 28 covers slots 1 to 232. Only slots 1 to 25 get percentages and only slots 1 to 10
        ' reach the grids.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (28 of 29)"

            For Each Answer As Integer In saTMAA28.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA28(y)) = Answer Then
                    stc28(y) += 1
                    y28(y) = saTMAA28(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 232

        '***********************
        '** Find Set 29 Answers**
        '***********************

        y = 1
        ' Set 29 covers slots 1 to 28. As with sets 1, 18 and 25, its y and pa values are
        ' overwritten with fixed strings in the row loop.
        Do
            frmSYDEDEX.Label5.Text = "Please Wait... Calculating Set Answer Stats (29 of 29)"

            For Each Answer As Integer In saTMAA29.Where(Function(a) a IsNot Nothing)
                If Val(saTMAA29(y)) = Answer Then
                    stc29(y) += 1
                    y29(y) = saTMAA29(y)
                End If
            Next Answer
            Application.DoEvents()
            y += 1
        Loop Until y > 28

        '============================
        '===> Date2Grids SECTION <===
        '============================
        y = 0 : x = 0
        ' x runs from 0 to 28 and y is always x + 1, so column 0 is named "Filter1:" and column 28
        ' "Filter29:". This block has to run before the row loop, which adds rows of 29 cells to
        ' both grids.
        Do
            y = y + 1
            With SetAnswersViewStats.dgvViewStats
                .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
                ' Setting ColumnCount to 29 on every pass only changes the grid on the first pass.
                ' It has to come before Columns(x), so that every index from 0 to 28 exists when
                ' it is named.
                .ColumnCount = 29
                .Columns(x).Name = "Filter" & y & ":"
            End With

            ' The percentage grid gets the same headers and column count, so column k in both
            ' grids always refers to set k + 1.
            With frmGetAveragesAnswers.dgvGetAverageAnswer         ' Average Answers
                .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
                .ColumnCount = 29
                .Columns(x).Name = "Filter" & y & ":"
            End With
            ' x is advanced after both grids are named, and y is advanced at the top of the next
            ' pass, which keeps y one ahead of x.
            x = x + 1
        Loop Until x > 28
        '===================================================================
        '========> END OF DATE2DGV SECTION <=================================
        '===================================================================

        i = 1
        ' Only slots 1 to 25 are converted. Higher slots in longer sets such as 21 or 28 are
        ' counted but get no percentage. Sets 1, 18, 25 and 29 are left out here; their pa values
        ' are fixed in the row loop. With no previous draws (a zero total) there is no share, so
        ' none is converted and the percentages stay blank.
        Do While i <= 25 AndAlso CountTotalPrevious > 0

            ' Slots whose count is zero skip the division and keep whatever pa held before. That
            ' also keeps the percentage grid from showing a computed 0% for answers that never
            ' matched.
            If stc2(i) > 0 Then
                pa2(i) = Math.Abs((stc2(i) / CountTotalPrevious))
                ' The share is rounded up to a tenth and shown as a whole percentage, so 0.37
                ' gives 40 and 1 gives 100.
                pa2(i) = RoundUp(pa2(i), 1) * 100
            End If
            ' Worked example: with stc3(4) = 3 and CountTotalPrevious = 8, the share is 0.375. By
            ' the rounding above it becomes 0.4, and pa3(4) ends as 40.
            If stc3(i) > 0 Then
                pa3(i) = Math.Abs((stc3(i) / CountTotalPrevious))
                pa3(i) = RoundUp(pa3(i), 1) * 100
            End If
            If stc4(i) > 0 Then
                pa4(i) = Math.Abs((stc4(i) / CountTotalPrevious))
                pa4(i) = RoundUp(pa4(i), 1) * 100
            End If
            If stc5(i) > 0 Then
                pa5(i) = Math.Abs((stc5(i) / CountTotalPrevious))
                pa5(i) = RoundUp(pa5(i), 1) * 100
            End If
            If stc6(i) > 0 Then
                pa6(i) = Math.Abs((stc6(i) / CountTotalPrevious))
                pa6(i) = RoundUp(pa6(i), 1) * 100
            End If
            If stc7(i) > 0 Then
                pa7(i) = Math.Abs((stc7(i) / CountTotalPrevious))
                pa7(i) = RoundUp(pa7(i), 1) * 100
            End If
            If stc8(i) > 0 Then
                pa8(i) = Math.Abs((stc8(i) / CountTotalPrevious))
                pa8(i) = RoundUp(pa8(i), 1) * 100
            End If
            If stc9(i) > 0 Then
                pa9(i) = Math.Abs((stc9(i) / CountTotalPrevious))
                pa9(i) = RoundUp(pa9(i), 1) * 100
            End If
            If stc10(i) > 0 Then
                pa10(i) = Math.Abs((stc10(i) / CountTotalPrevious))
                pa10(i) = RoundUp(pa10(i), 1) * 100
            End If
            If stc11(i) > 0 Then
                pa11(i) = Math.Abs((stc11(i) / CountTotalPrevious))
                pa11(i) = RoundUp(pa11(i), 1) * 100
            End If
            If stc12(i) > 0 Then
                pa12(i) = Math.Abs((stc12(i) / CountTotalPrevious))
                pa12(i) = RoundUp(pa12(i), 1) * 100
            End If
            If stc13(i) > 0 Then
                pa13(i) = Math.Abs((stc13(i) / CountTotalPrevious))
                pa13(i) = RoundUp(pa13(i), 1) * 100
            End If
            If stc14(i) > 0 Then
                pa14(i) = Math.Abs((stc14(i) / CountTotalPrevious))
                pa14(i) = RoundUp(pa14(i), 1) * 100
            End If
            If stc15(i) > 0 Then
                pa15(i) = Math.Abs((stc15(i) / CountTotalPrevious))
                pa15(i) = RoundUp(pa15(i), 1) * 100
            End If
            If stc16(i) > 0 Then
                pa16(i) = Math.Abs((stc16(i) / CountTotalPrevious))
                pa16(i) = RoundUp(pa16(i), 1) * 100
            End If
            If stc17(i) > 0 Then
                pa17(i) = Math.Abs((stc17(i) / CountTotalPrevious))
                pa17(i) = RoundUp(pa17(i), 1) * 100
            End If
            ' Set 18 is skipped here and set 19 follows set 17. The same happens to set 25 between
            ' 24 and 26.
            If stc19(i) > 0 Then
                pa19(i) = Math.Abs((stc19(i) / CountTotalPrevious))
                pa19(i) = RoundUp(pa19(i), 1) * 100
            End If
            If stc20(i) > 0 Then
                pa20(i) = Math.Abs((stc20(i) / CountTotalPrevious))
                pa20(i) = RoundUp(pa20(i), 1) * 100
            End If
            If stc21(i) > 0 Then
                pa21(i) = Math.Abs((stc21(i) / CountTotalPrevious))
                pa21(i) = RoundUp(pa21(i), 1) * 100
            End If
            If stc22(i) > 0 Then
                pa22(i) = Math.Abs((stc22(i) / CountTotalPrevious))
                pa22(i) = RoundUp(pa22(i), 1) * 100
            End If
            If stc23(i) > 0 Then
                pa23(i) = Math.Abs((stc23(i) / CountTotalPrevious))
                pa23(i) = RoundUp(pa23(i), 1) * 100
            End If
            If stc24(i) > 0 Then
                pa24(i) = Math.Abs((stc24(i) / CountTotalPrevious))
                pa24(i) = RoundUp(pa24(i), 1) * 100
            End If
            If stc26(i) > 0 Then
                pa26(i) = Math.Abs((stc26(i) / CountTotalPrevious))
                pa26(i) = RoundUp(pa26(i), 1) * 100
            End If
            If stc27(i) > 0 Then
                pa27(i) = Math.Abs((stc27(i) / CountTotalPrevious))
                pa27(i) = RoundUp(pa27(i), 1) * 100
            End If
            If stc28(i) > 0 Then
                pa28(i) = Math.Abs((stc28(i) / CountTotalPrevious))
                pa28(i) = RoundUp(pa28(i), 1) * 100
            End If
            ' The While condition is tested again before each slot. CountTotalPrevious is not
            ' changed inside the loop, so it only matters on entry.
            i = i + 1
        Loop

        ' Lets the form catch up on pending window messages once all percentages are computed and
        ' before the grids are filled.
        Application.DoEvents()

        '########################
        '# VIEW SET STATS LISTS #
        '########################

        i = 1

        '################################
        '# ADD PERCENTAGES TO 1 LISTS #
        '################################

        Do
            ' These eight assignments run on every row, i from 1 to 10. For sets 1, 18, 25 and 29
            ' they replace both the answer and the percentage for each displayed slot, whatever
            ' the counting stored there. Their counts in stc1, stc18, stc25 and stc29 are still
            ' shown unchanged in the count grid.
            y1(i) = "1"
            pa1(i) = "99"
            y18(i) = "1"
            pa18(i) = "99"
            y25(i) = "3"
            pa25(i) = "99"
            y29(i) = "28"
            pa29(i) = "99"
            ' Each cell is the slot's answer, " | ", then its count, one cell per set in column
            ' order. With y2(1) = "3" and stc2(1) = 2, column 2 of row 1 reads "3 | 2". Sets with
            ' fewer than i slots show whatever their arrays hold at slot i, since the counting
            ' loops never touched it.
            With SetAnswersViewStats.dgvViewStats
                .Rows.Add(New String() _
                     {y1(i) & " | " & stc1(i), y2(i) & " | " & stc2(i), y3(i) & " | " & stc3(i), y4(i) & " | " & stc4(i), y5(i) & " | " & stc5(i), y6(i) & " | " & stc6(i), y7(i) & " | " & stc7(i), y8(i) & " | " & stc8(i), y9(i) & " | " & stc9(i), y10(i) & " | " & stc10(i), y11(i) & " | " & stc11(i), y12(i) & " | " & stc12(i), y13(i) & " | " & stc13(i), y14(i) & " | " & stc14(i), y15(i) & " | " & stc15(i), y16(i) & " | " & stc16(i), y17(i) & " | " & stc17(i), y18(i) & " | " & stc18(i), y19(i) & " | " & stc19(i), y20(i) & " | " & stc20(i), y21(i) & " | " & stc21(i), y22(i) & " | " & stc22(i), y23(i) & " | " & stc23(i), y24(i) & " | " & stc24(i), y25(i) & " | " & stc25(i), y26(i) & " | " & stc26(i), y27(i) & " | " & stc27(i), y28(i) & " | " & stc28(i), y29(i) & " | " & stc29(i)})
            End With
            ' The matching percentage cell is the answer, " | ", pa, then "%". With pa2(1) at 40
            ' it reads "3 | 40%". Slots with no count keep their earlier pa value, so such cells
            ' show it unchanged.
            With frmGetAveragesAnswers
                .dgvGetAverageAnswer.Rows.Add(New String() _
                     {y1(i) & " | " & pa1(i) & "%", y2(i) & " | " & pa2(i) & "%", y3(i) & " | " & pa3(i) & "%", y4(i) & " | " & pa4(i) & "%", y5(i) & " | " & pa5(i) & "%", y6(i) & " | " & pa6(i) & "%", y7(i) & " | " & pa7(i) & "%", y8(i) & " | " & pa8(i) & "%", y9(i) & " | " & pa9(i) & "%", y10(i) & " | " & pa10(i) & "%", y11(i) & " | " & pa11(i) & "%", y12(i) & " | " & pa12(i) & "%", y13(i) & " | " & pa13(i) & "%", y14(i) & " | " & pa14(i) & "%", y15(i) & " | " & pa15(i) & "%", y16(i) & " | " & pa16(i) & "%", y17(i) & " | " & pa17(i) & "%", y18(i) & " | " & pa18(i) & "%", y19(i) & " | " & pa19(i) & "%", y20(i) & " | " & pa20(i) & "%", y21(i) & " | " & pa21(i) & "%", y22(i) & " | " & pa22(i) & "%", y23(i) & " | " & pa23(i) & "%", y24(i) & " | " & pa24(i) & "%", y25(i) & " | " & pa25(i) & "%", y26(i) & " | " & pa26(i) & "%", y27(i) & " | " & pa27(i) & "%", y28(i) & " | " & pa28(i) & "%", y29(i) & " | " & pa29(i) & "%"})
            End With

            ' Only ten rows are added, slots 1 to 10. Counts and percentages for higher slots stay
            ' in the arrays without reaching either grid here.
            i = i + 1

        Loop Until i > 10

        '####################################
        '# Format Question List View Matrix #
        '####################################

        With SetAnswersViewStats.dgvViewStats
            ' Styling runs after the rows are in place. These are default styles, so they apply to
            ' the rows just added as well as any added later.
            .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
            .GridColor = System.Drawing.Color.Black
            .BackgroundColor = System.Drawing.Color.LightGray
            .DefaultCellStyle.SelectionBackColor = System.Drawing.Color.WhiteSmoke
            .DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowsDefaultCellStyle.BackColor = Color.White
            ' Rows alternate white and light goldenrod yellow, which separates the ten slot rows.
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
        ' The percentage grid gets exactly the same style as the count grid, so the two read as a
        ' matching pair.
        With frmGetAveragesAnswers
            With .dgvGetAverageAnswer
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
                .GridColor = System.Drawing.Color.Black
                .BackgroundColor = System.Drawing.Color.LightGray
                .DefaultCellStyle.SelectionBackColor = System.Drawing.Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
        End With

    End Sub

End Class
