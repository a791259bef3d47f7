' Reads the drawn numbers from the main form's labels, pads them to two digits, and sets up the
' Power Play multiplier choices and the list of filter files found on disk. Check_Results then
' reads the chosen filter file line by line, splits each line into six two-character numbers,
' counts white-ball and Powerball hits against the drawn numbers, and keeps running prize totals.
' Matched numbers per row go into the shared WB1_DgV to PB_DgV arrays and running totals into
' Win_Total_DG and Win_Total_PowerP_DG, indexed from 1. The constructor must run first, since
' Check_Results relies on the padded numbers and multiplier it stores.
Option Strict On
Public Class Results
    Private ReadOnly _foundFileName As String
    Private ReadOnly _fileToCheck As String
    ''' <summary>
    ''' Slots 1 to 5 hold the white balls and slot 6 the Powerball; slots 0 and 7 stay unused.
    ''' </summary>
    Private ReadOnly _powerballNumberTxtA(7) As String
    ''' <summary>
    ''' Power Play multiplier applied to the non-jackpot prizes in Check_Results; it is fixed once
    ''' the constructor ends.
    ''' </summary>
    Private ReadOnly _ppTimes As Integer
    Public Sub New()
        _powerballNumberTxtA(1) = frmSYDEDEX.lblWb1.Text 'The Powerball Numbers to check against.
        _powerballNumberTxtA(2) = frmSYDEDEX.lblWb2.Text
        _powerballNumberTxtA(3) = frmSYDEDEX.lblWb3.Text
        _powerballNumberTxtA(4) = frmSYDEDEX.lblWb4.Text
        _powerballNumberTxtA(5) = frmSYDEDEX.lblWb5.Text
        _powerballNumberTxtA(6) = frmSYDEDEX.lblPb.Text

        'Display numbers from 1 to 9 in the format 01 to 09.
        x = 1
        ' Padding matters because Check_Results compares the Powerball as text against
        ' two-character fields cut from each line, so "7" must become "07" to equal "07". Values
        ' already two digits, such as "10" and above, pass through unchanged.
        Do
            If _powerballNumberTxtA(x) = "1" Then _powerballNumberTxtA(x) = "01"
            If _powerballNumberTxtA(x) = "2" Then _powerballNumberTxtA(x) = "02"
            If _powerballNumberTxtA(x) = "3" Then _powerballNumberTxtA(x) = "03"
            If _powerballNumberTxtA(x) = "4" Then _powerballNumberTxtA(x) = "04"
            If _powerballNumberTxtA(x) = "5" Then _powerballNumberTxtA(x) = "05"
            If _powerballNumberTxtA(x) = "6" Then _powerballNumberTxtA(x) = "06"
            If _powerballNumberTxtA(x) = "7" Then _powerballNumberTxtA(x) = "07"
            If _powerballNumberTxtA(x) = "8" Then _powerballNumberTxtA(x) = "08"
            If _powerballNumberTxtA(x) = "9" Then _powerballNumberTxtA(x) = "09"
            My.Application.DoEvents()
            x += 1
        Loop While x <= 6
        frmSYDEDEX.WB1.Text = _powerballNumberTxtA(1) '01 to 09
        frmSYDEDEX.WB2.Text = _powerballNumberTxtA(2)
        frmSYDEDEX.WB3.Text = _powerballNumberTxtA(3)
        frmSYDEDEX.WB4.Text = _powerballNumberTxtA(4)
        frmSYDEDEX.WB5.Text = _powerballNumberTxtA(5)
        frmSYDEDEX.PBR.Text = _powerballNumberTxtA(6)

        ' Cleared first so that building the object again does not duplicate the multiplier
        ' choices.
        frmSYDEDEX.CmbPP.Items.Clear()
        With frmSYDEDEX.CmbPP
            .Items.Add(2)
            .Items.Add(3)
            .Items.Add(4)
            .Items.Add(5)
            .Items.Add(10)
        End With
        ' CInt throws if the label text is not numeric. The combo shows the value as read, so a 0
        ' appears there while the multiplier itself falls back to 2 on the next line.
        _ppTimes = CInt(frmSYDEDEX.lblPp.Text)

        frmSYDEDEX.CmbPP.Text = CStr(_ppTimes)
        If (_ppTimes = 0) Then _ppTimes = 2

        frmSYDEDEX.cmbFilter.Items.Clear()
        frmSYDEDEX.cmbFilter.Items.Add("Master Database")
        x = 0
        ' Probes lotto_filter0.txt through lotto_filter200.txt; Dir returns an empty string when a
        ' name is absent, so only files that exist are listed, in number order after the master
        ' entry.
        Do
            _fileToCheck = String.Format("{0}/Database/Filters/lotto_filter{1}.txt",
                                         My.Application.Info.DirectoryPath, x)
            _foundFileName = Dir(_fileToCheck, FileAttribute.Normal)
            If Len(_foundFileName) > 0 Then 'For File Detection
                FilterFile = String.Format("lotto_filter{0}", x)
                frmSYDEDEX.cmbFilter.Items.Add(FilterFile)
            End If
            x += 1
        Loop While x <= 200
    End Sub

    Public Sub Check_Results()
        Dim BgCX As Integer 'Powerball only.
        Dim BgCY As Integer '3 Numbers won.
        Dim BgCZ As Integer '4 Numbers won.
        Dim BgCover As Integer '5 Numbers won.

        Dim BgCA As Integer '1 Numbers won.
        Dim BgCB As Integer '2 Numbers won.
        Dim BgCC As Integer '3 Numbers won.
        Dim BgCD As Integer '4 Numbers won.

        Dim CountBox As Integer
        Dim Matches As Integer
        Dim PBMatch As Boolean

        Dim CC3 As Integer

        Dim CC1 As Integer

        Dim CB3 As Integer
        Dim CB4 As Integer
        Dim CB5 As Integer

        Dim Winnings1 As Integer
        Dim Winnings2 As Integer
        Dim Winnings3 As Integer

        Dim TTL_Winnings As Integer

        Dim lblTtl_Winnings As Integer = 0
        Dim lblTtl_PowerPlay As Integer
        ' The combo text names the file without its extension; the "Master Database" entry maps to
        ' Smart_List.txt in the same Filters folder.
        FilterFile = String.Format("{0}.txt", frmSYDEDEX.cmbFilter.Text)
        If frmSYDEDEX.cmbFilter.Text = "Master Database" Then FilterFile = "Smart_List.txt"
        'Buttons
        frmSYDEDEX.T1.Enabled = True
        frmSYDEDEX.T2.Enabled = True
        frmSYDEDEX.T3.Enabled = True
        frmSYDEDEX.T4.Enabled = True
        frmSYDEDEX.T5.Enabled = True
        frmSYDEDEX.T6.Enabled = True
        'Results
        frmSYDEDEX.lblInformation.Text = "Please Wait... (Loading Database)"
        My.Application.DoEvents()
        DbCount(FilterFile)
        ' The line count is taken from CountTotal after DbCount runs, and it sizes the line
        ' buffer, the progress bars and the ticket cost. For 1,000 lines the cost shows $2,000,
        ' and $3,000 with Power Play.
        FileLength = CInt(CountTotal)
        Dim lblCost As Integer = CInt(CountTotal * 2)
        Dim lblCostPP As Integer = CInt(CountTotal * 3)
        frmSYDEDEX.lblTotalF.Text = Format(FileLength, "##,##0")
        frmSYDEDEX.lblCost.Text = Format(lblCost, "Currency")
        frmSYDEDEX.lblCostPP.Text = Format(lblCostPP, "Currency")

        frmSYDEDEX.lblInformation.Text = "Checking Results (Please Wait...)"
        frmSYDEDEX.Label5.Text = "Checking Results (Please Wait...)"
        My.Application.DoEvents()

        ' Lines are stored from index 1, so the array holds FileLength + 1 slots and slot 0 stays
        ' empty.
        Dim text(FileLength) As String 'Do not Update.
        ' The view reads the matches at 1 to x_Count, so the previous run's are cleared first.
        For Each matched In {WB1_DgV, WB2_DgV, WB3_DgV, WB4_DgV, WB5_DgV, PB_DgV}
            Array.Clear(matched, 0, x_Count + 1)
        Next
        ' i and x_Count both advance once per line and so both equal the current row number; the
        ' view arrays use x_Count and the winnings arrays use i.
        i = 0 : x_Count = 0

        Using reader As New IO.StreamReader(
                My.Application.Info.DirectoryPath & "/Database/Filters/" &
                FilterFile)
            Do While reader.Peek >= 0
                'Do not Update.
                i += 1
                x_Count += 1
                'Do not Update.
                text(i) = reader.ReadLine 'Do not Update.

                ' Each line is read as fixed columns, two characters each at positions 1, 4, 7,
                ' 10, 13 and 16. For "05 12 23 34 45 10", T1 gets "05" and T6 gets "10".
                frmSYDEDEX.T6.Text = Mid(text(i), 16, 2)
                frmSYDEDEX.T5.Text = Mid(text(i), 13, 2)
                frmSYDEDEX.T4.Text = Mid(text(i), 10, 2)
                frmSYDEDEX.T3.Text = Mid(text(i), 7, 2)
                frmSYDEDEX.T2.Text = Mid(text(i), 4, 2)
                frmSYDEDEX.T1.Text = Mid(text(i), 1, 2)

                frmSYDEDEX.lblFilterName.Text = "(Search Results)"

                ' Each drawn white ball is compared numerically with all five ticket fields, so
                ' order on the ticket does not matter and "5" equals "05". CountBox ends as the
                ' number of white hits, from 0 to 5, and each hit stores the drawn value in that
                ' field's view array at this row.
                x = 1
                Do
                    If Val(_powerballNumberTxtA(x)) = Val(frmSYDEDEX.T1.Text) Then CountBox += 1 : WB1_DgV(x_Count) = _powerballNumberTxtA(x)
                    If Val(_powerballNumberTxtA(x)) = Val(frmSYDEDEX.T2.Text) Then CountBox += 1 : WB2_DgV(x_Count) = _powerballNumberTxtA(x)
                    If Val(_powerballNumberTxtA(x)) = Val(frmSYDEDEX.T3.Text) Then CountBox += 1 : WB3_DgV(x_Count) = _powerballNumberTxtA(x)
                    If Val(_powerballNumberTxtA(x)) = Val(frmSYDEDEX.T4.Text) Then CountBox += 1 : WB4_DgV(x_Count) = _powerballNumberTxtA(x)
                    If Val(_powerballNumberTxtA(x)) = Val(frmSYDEDEX.T5.Text) Then CountBox += 1 : WB5_DgV(x_Count) = _powerballNumberTxtA(x)
                    x += 1
                Loop While x <= 5

                ' The Powerball is compared as text, not by Val, which is why the constructor pads
                ' single digits.
                If frmSYDEDEX.T6.Text = _powerballNumberTxtA(6) Then PBMatch = True : PB_DgV(x_Count) = _powerballNumberTxtA(6)

                'Quick Results
                If PBMatch = True Then 'so that we can count the number of powerball matches.
                    ' With a Powerball hit, each white-hit count has its own running counter and
                    ' label; five hits show the jackpot message instead of adding to a counter.
                    Select Case CountBox 'The number of matches
                        Case = 1
                            BgCA += 1 : Matches += 1
                            frmSYDEDEX.lblMatchR.Text = "Match! (PB 1)"
                            frmSYDEDEX._lblNumbers_4.Text = Format(BgCA, "##,##0")
                            Exit Select
                        Case = 2
                            BgCB += 1 : Matches += 1
                            frmSYDEDEX.lblMatchR.Text = "Match! (PB 2)"
                            frmSYDEDEX._lblNumbers_5.Text = Format(BgCB, "##,##0")
                            Exit Select
                        Case = 3
                            BgCC += 1 : Matches += 1
                            frmSYDEDEX.lblMatchR.Text = "Match! (PB 3)"
                            frmSYDEDEX._lblNumbers_6.Text = Format(BgCC, "##,##0")
                            Exit Select
                        Case = 4
                            BgCD += 1 : Matches += 1
                            frmSYDEDEX.lblMatchR.Text = "Match! (PB 4)"
                            frmSYDEDEX._lblNumbers_7.Text = Format(BgCD, "##,##0")
                            Exit Select
                        Case = 5
                            Matches += 1
                            frmSYDEDEX.lblMatchR.Text = "Match! (PB 5)"
                            frmSYDEDEX._lblNumbers_8.Text = "Jackpot!"
                            MsgBox("(Jackpot!) - POWERBALL Filter System" & vbCrLf & frmSYDEDEX.Label11.Text)
                            Exit Select
                        Case = 0
                            BgCX += 1 : Matches += 1
                            frmSYDEDEX.lblMatchR.Text = "Match! (PB)"
                            frmSYDEDEX._lblNumbers_3.Text = Format(BgCX, "##,##0")
                    End Select
                End If

                'Calculate.
                '1 Powerball
                Dim CC0 As Integer = BgCA * 4
                ' Prizes are figured from the running counters, not from this row alone, so
                ' TTL_Winnings is the total over all rows read so far. For example, after two rows
                ' with the Powerball plus three whites, BgCC is 2 and CC3 is 14.
                Dim CC2 As Integer = BgCB * 4
                CC3 = BgCC * 7
                Dim CC4 As Integer = BgCD * 50000
                CC1 = BgCX * 4
                TTL_Winnings = CC0 + CC2 + CC3 + CC4 + CC1


                ' Without a Powerball hit, only three, four or five white hits pay; fewer hits are
                ' not counted.
                If PBMatch = False Then 'So that we can calculate the rest.

                    If CountBox = 3 Then
                        BgCY += 1 : Matches += 1
                        frmSYDEDEX.lblMatchR.Text = "Match! (3)"
                        frmSYDEDEX._lblNumbers_0.Text = Format(BgCY, "##,##0")
                    End If

                    If CountBox = 4 Then
                        BgCZ += 1 : Matches += 1
                        frmSYDEDEX.lblMatchR.Text = "Match! (4)"
                        frmSYDEDEX._lblNumbers_1.Text = Format(BgCZ, "##,##0")
                    End If

                    If CountBox = 5 Then
                        BgCover += 1 : Matches += 1
                        frmSYDEDEX.lblMatchR.Text = "Match! (5)"
                        frmSYDEDEX._lblNumbers_2.Text = Format(BgCover, "##,##0")
                    End If
                End If

                'Calculate
                CB3 = BgCY * 7 : CB4 = BgCZ * 100 : CB5 = BgCover * 1000000

                'Must Be Calculated.
                '5 Match
                'Multiply by 2 for powerball.
                Dim CCC2 As Integer = (BgCover * 2000000)


                'Total
                Winnings1 = CB3 + CB4
                ' Winnings1 holds the three- and four-match prizes that Power Play multiplies;
                ' Winnings2 holds the five-match prize, which is added once without the
                ' multiplier.
                Winnings2 = CB5
                Winnings3 = CCC2

                'PowerPlay
                lblTtl_PowerPlay = (Winnings1 * _ppTimes) + Winnings2
                ' Example with _ppTimes at 2 and one four-white row so far: Winnings1 is 100 and
                ' lblTtl_PowerPlay is 200.
                Dim lblTtl_PowerPlayPB As Integer = (TTL_Winnings * _ppTimes) + Winnings3

                ' Running total across rows, so Win_Total_DG(i) holds the cumulative winnings up
                ' to row i, not that row's own prize.
                lblTtl_Winnings = Winnings1 + TTL_Winnings + Winnings2

                'DgView. Value 0=3,1=4,2=5,3=6
                Win_Total_DG(i) = lblTtl_Winnings

                'PowerPlay
                Dim lblWPP As Integer = lblTtl_PowerPlayPB + lblTtl_PowerPlay - Winnings2
                ' Winnings2 cancels out here, leaving the multiplied Powerball and
                ' three/four-match prizes plus the doubled five-match amount in Winnings3.
                Win_Total_PowerP_DG(i) = lblWPP

                frmSYDEDEX.lblw.Text = Format(lblTtl_Winnings, "Currency")
                frmSYDEDEX.lblwpp.Text = Format(lblWPP, "Currency")
                frmSYDEDEX.RsTotal.Text = Format(Matches, "##,##0")

                ' Reset for each row, while the counters above keep accumulating for the whole
                ' file.
                CountBox = 0
                PBMatch = False

                'Implement Progress Bar.
                With frmSYDEDEX.PBarMain
                    ' Maximum is set before Value on each row; Value must not exceed Maximum, so
                    ' the file must have no more lines than FileLength.
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = i
                End With

                With frmSYDEDEX.pgBar
                    .Maximum = FileLength
                    .Minimum = 0
                    .Value = i
                End With

                'Prevent the system from hanging.
                SavePlace += 1
                ' SavePlace keeps counting across calls, so the first refresh of a run may come
                ' after fewer than 60 lines.
                If SavePlace >= 60 Then
                    My.Application.DoEvents() : SavePlace = 0
                End If
            Loop
        End Using

        frmSYDEDEX.lblInformation.Text = "Finished..."
        frmSYDEDEX.lblFilterName.Text = "Finished..."
        frmSYDEDEX.Label5.Text = "Select Filters to Run... (Ready)"
    End Sub
End Class
