''' <summary>
''' Sets the paired answer boxes on SetAnswers from the course-number (pa) and answer (y) arrays,
''' using slots 1 and 2 of each: the lower answer goes in the first box, the higher in the b box.
''' </summary>
Public Class AutoCalculateAnswersCode

    ''' <summary>
    ''' Runs the same fill-in-then-order step for each numbered pair, from pa1/y1 up to pa29/y29,
    ''' and reads only indices 1 and 2 of each array. The answer boxes receive the original strings
    ''' unchanged: Val is used only to choose which string goes in which box. Any fill-in is written
    ''' back into the shared arrays, so they stay changed after the call returns.
    ''' </summary>
    Sub AutoCalculateAnswers()
        'Start From Beginning
        SetAnswers.Visible = True

        'Calculate Answers
        'Sort By Answer ("pa" And "y" Are Paired)
        'We Want The Lowest Answer In The First Box, So Each Range Runs Low To High
        ' AF1
        If pa1(2) = "" Then
            ' Copies the course and its answer together, so pa and y at the same index still
            ' belong to each other and the comparison below has two values. Only pa(2) is tested,
            ' and y(2) is overwritten whatever it held.
            pa1(2) = pa1(1)
            y1(2) = y1(1)
        End If

        ' Only a first answer that is strictly greater swaps the order. After a fill-in both
        ' answers are equal, so the Else branch runs and both boxes show the same answer.
        If Val(y1(1)) > Val(y1(2)) Then
            ' Val compares the answers as numbers, not as text. With y1(1)="10" and y1(2)="9", 10
            ' > 9, so sAF1 gets "9" and sAF1b gets "10". A string comparison would have put "10"
            ' first.
            SetAnswers.sAF1.Text = y1(2) 'Answer 2 First
            SetAnswers.sAF1b.Text = y1(1)
        Else
            ' Ties also land here. With "5" and "5.0", both give 5 under Val, so sAF1 shows "5"
            ' and sAF1b shows "5.0", each keeping its own text.
            SetAnswers.sAF1.Text = y1(1)
            SetAnswers.sAF1b.Text = y1(2)
        End If

        ' AF2
        If pa2(2) = "" Then
            ' The write-back changes pa2 and y2 themselves, so slot 2 is no longer empty after
            ' this call, and a second run skips the fill-in.
            pa2(2) = pa2(1)
            y2(2) = y2(1)
        End If

        ' Val reads only the leading number and skips spaces. "12 cm" gives 12 and "abc" gives 0,
        ' so a text answer is ordered as if it were zero.
        If Val(y2(1)) > Val(y2(2)) Then
            SetAnswers.sAF2.Text = y2(2)
            SetAnswers.sAF2b.Text = y2(1)
        Else
            SetAnswers.sAF2.Text = y2(1)
            SetAnswers.sAF2b.Text = y2(2)
        End If

        ' AF3
        If pa3(2) = "" Then
            pa3(2) = pa3(1)
            y3(2) = y3(1)
        End If
        ' Val always takes a period as the decimal point, whatever the system culture. With "2.5"
        ' and "2.45", 2.5 > 2.45, so "2.45" goes in sAF3 and "2.5" in sAF3b.
        If Val(y3(1)) > Val(y3(2)) Then
            SetAnswers.sAF3.Text = y3(2)
            SetAnswers.sAF3b.Text = y3(1)
        Else
            SetAnswers.sAF3.Text = y3(1)
            SetAnswers.sAF3b.Text = y3(2)
        End If

        ' AF4
        If pa4(2) = "" Then
            pa4(2) = pa4(1)
            y4(2) = y4(1)
        End If
        ' Negative answers order correctly. With y4(1)="-3" and y4(2)="1", -3 is not greater than
        ' 1, so "-3" stays in sAF4 and "1" goes in sAF4b.
        If Val(y4(1)) > Val(y4(2)) Then
            SetAnswers.sAF4.Text = y4(2)
            SetAnswers.sAF4b.Text = y4(1)
        Else
            SetAnswers.sAF4.Text = y4(1)
            SetAnswers.sAF4b.Text = y4(2)
        End If

        ' AF5
        If pa5(2) = "" Then
            pa5(2) = pa5(1)
            y5(2) = y5(1)
        End If

        ' Each block touches only its own arrays and its own two boxes. A change to the ordering
        ' rule has to be repeated in every block to keep all pairs consistent.
        If Val(y5(1)) > Val(y5(2)) Then
            SetAnswers.sAF5.Text = y5(2)
            SetAnswers.sAF5b.Text = y5(1)
        Else
            SetAnswers.sAF5.Text = y5(1)
            SetAnswers.sAF5b.Text = y5(2)
        End If

        ' AF6
        If pa6(2) = "" Then
            pa6(2) = pa6(1)
            y6(2) = y6(1)
        End If
        If Val(y6(1)) > Val(y6(2)) Then
            SetAnswers.sAF6.Text = y6(2)
            SetAnswers.sAF6b.Text = y6(1)
        Else
            SetAnswers.sAF6.Text = y6(1)
            SetAnswers.sAF6b.Text = y6(2)
        End If

        ' AF7
        If pa7(2) = "" Then
            pa7(2) = pa7(1)
            y7(2) = y7(1)
        End If
        If Val(y7(1)) > Val(y7(2)) Then
            SetAnswers.sAF7.Text = y7(2)
            SetAnswers.sAF7b.Text = y7(1)
        Else
            SetAnswers.sAF7.Text = y7(1)
            SetAnswers.sAF7b.Text = y7(2)
        End If

        ' AF8
        If pa8(2) = "" Then
            pa8(2) = pa8(1)
            y8(2) = y8(1)
        End If

        ' The strict > means the first slot keeps the first box unless its value is really larger,
        ' so equal answers never swap places.
        If Val(y8(1)) > Val(y8(2)) Then
            SetAnswers.sAF8.Text = y8(2)
            SetAnswers.sAF8b.Text = y8(1)
        Else
            SetAnswers.sAF8.Text = y8(1)
            SetAnswers.sAF8b.Text = y8(2)
        End If

        ' AF9
        If pa9(2) = "" Then
            pa9(2) = pa9(1)
            y9(2) = y9(1)
        End If
        If Val(y9(1)) > Val(y9(2)) Then
            SetAnswers.sAF9.Text = y9(2)
            SetAnswers.sAF9b.Text = y9(1)
        Else
            SetAnswers.sAF9.Text = y9(1)
            SetAnswers.sAF9b.Text = y9(2)
        End If

        ' AF10
        If pa10(2) = "" Then
            pa10(2) = pa10(1)
            y10(2) = y10(1)
        End If

        ' Array elements past index 2 play no part here, so only the first two answers of pa10/y10
        ' can ever be shown.
        If Val(y10(1)) > Val(y10(2)) Then
            SetAnswers.sAF10.Text = y10(2)
            SetAnswers.sAF10b.Text = y10(1)
        Else
            SetAnswers.sAF10.Text = y10(1)
            SetAnswers.sAF10b.Text = y10(2)
        End If

        'A11
        If pa11(2) = "" Then
            pa11(2) = pa11(1)
            y11(2) = y11(1)
        End If

        ' These names are sAF11 and sAF11b, like the other blocks, even though the block's heading
        ' comment says A11.
        If Val(y11(1)) > Val(y11(2)) Then
            SetAnswers.sAF11.Text = y11(2)
            SetAnswers.sAF11b.Text = y11(1)
        Else
            SetAnswers.sAF11.Text = y11(1)
            SetAnswers.sAF11b.Text = y11(2)
        End If

        ' AF12
        If pa12(2) = "" Then
            pa12(2) = pa12(1)
            y12(2) = y12(1)
        End If
        If Val(y12(1)) > Val(y12(2)) Then
            SetAnswers.sAF12.Text = y12(2)
            SetAnswers.sAF12b.Text = y12(1)
        Else
            SetAnswers.sAF12.Text = y12(1)
            SetAnswers.sAF12b.Text = y12(2)
        End If

        'AF13
        If pa13(2) = "" Then
            pa13(2) = pa13(1)
            y13(2) = y13(1)
        End If

        If Val(y13(1)) > Val(y13(2)) Then
            SetAnswers.sAF13.Text = y13(2)
            SetAnswers.sAF13b.Text = y13(1)
        Else
            SetAnswers.sAF13.Text = y13(1)
            SetAnswers.sAF13b.Text = y13(2)
        End If

        'AF14
        If pa14(2) = "" Then
            pa14(2) = pa14(1)
            y14(2) = y14(1)
        End If

        If pa14(2) = "" Then
            pa14(2) = pa14(1)
        End If

        ' By this point pa14(2) and y14(2) have been filled from slot 1 if pa14(2) was empty, so
        ' the comparison always sees two answers.
        If Val(y14(1)) > Val(y14(2)) Then
            SetAnswers.sAF14.Text = y14(2)
            SetAnswers.sAF14b.Text = y14(1)
        Else
            SetAnswers.sAF14.Text = y14(1)
            SetAnswers.sAF14b.Text = y14(2)
        End If

        'AF15
        If pa15(2) = "" Then
            pa15(2) = pa15(1)
            y15(2) = y15(1)
        End If

        If Val(y15(1)) > Val(y15(2)) Then
            SetAnswers.sAF15.Text = y15(2)
            SetAnswers.sAF15b.Text = y15(1)
        Else
            SetAnswers.sAF15.Text = y15(1)
            SetAnswers.sAF15b.Text = y15(2)
        End If

        'AF16
        If pa16(2) = "" Then
            pa16(2) = pa16(1)
            y16(2) = y16(1)
        End If

        ' With y16(1)="7" and y16(2)="07", both give 7, so "7" goes in sAF16 and "07" in sAF16b,
        ' each keeping its own text.
        If Val(y16(1)) > Val(y16(2)) Then
            SetAnswers.sAF16.Text = y16(2)
            SetAnswers.sAF16b.Text = y16(1)
        Else
            SetAnswers.sAF16.Text = y16(1)
            SetAnswers.sAF16b.Text = y16(2)
        End If

        'AF17
        If pa17(2) = "" Then
            pa17(2) = pa17(1)
            y17(2) = y17(1)
        End If

        If Val(y17(1)) > Val(y17(2)) Then
            SetAnswers.sAF17.Text = y17(2)
            SetAnswers.sAF17b.Text = y17(1)
        Else
            SetAnswers.sAF17.Text = y17(1)
            SetAnswers.sAF17b.Text = y17(2)
        End If

        'AF18
        If pa18(2) = "" Then
            pa18(2) = pa18(1)
            y18(2) = y18(1)
        End If

        If Val(y18(1)) > Val(y18(2)) Then
            SetAnswers.sAF18.Text = y18(2)
            SetAnswers.sAF18b.Text = y18(1)
        Else
            SetAnswers.sAF18.Text = y18(1)
            SetAnswers.sAF18b.Text = y18(2)
        End If

        'AF19
        If pa19(2) = "" Then
            pa19(2) = pa19(1)
            y19(2) = y19(1)
        End If

        If Val(y19(1)) > Val(y19(2)) Then
            SetAnswers.sAF19.Text = y19(2)
            SetAnswers.sAF19b.Text = y19(1)
        Else
            SetAnswers.sAF19.Text = y19(1)
            SetAnswers.sAF19b.Text = y19(2)
        End If

        'AF20
        If pa20(2) = "" Then
            pa20(2) = pa20(1)
            y20(2) = y20(1)
        End If

        ' The comparison itself does not change pa20 or y20. Only the fill-in above writes to the
        ' arrays.
        If Val(y20(1)) > Val(y20(2)) Then
            SetAnswers.sAF20.Text = y20(2)
            SetAnswers.sAF20b.Text = y20(1)
        Else
            SetAnswers.sAF20.Text = y20(1)
            SetAnswers.sAF20b.Text = y20(2)
        End If

        'AF21
        If pa21(2) = "" Then
            pa21(2) = pa21(1)
            y21(2) = y21(1)
        End If

        If Val(y21(1)) > Val(y21(2)) Then
            SetAnswers.sAF21.Text = y21(2)
            SetAnswers.sAF21b.Text = y21(1)
        Else
            SetAnswers.sAF21.Text = y21(1)
            SetAnswers.sAF21b.Text = y21(2)
        End If

        'AF22
        If pa22(2) = "" Then
            pa22(2) = pa22(1)
            y22(2) = y22(1)
        End If

        If Val(y22(1)) > Val(y22(2)) Then
            SetAnswers.sAF22.Text = y22(2)
            SetAnswers.sAF22b.Text = y22(1)
        Else
            SetAnswers.sAF22.Text = y22(1)
            SetAnswers.sAF22b.Text = y22(2)
        End If

        'AF23
        If pa23(2) = "" Then
            pa23(2) = pa23(1)
            y23(2) = y23(1)
        End If

        ' With y23(1)="3.0" and y23(2)="3", the values tie at 3, so the Else branch keeps "3.0" in
        ' sAF23 and "3" in sAF23b.
        If Val(y23(1)) > Val(y23(2)) Then
            SetAnswers.sAF23.Text = y23(2)
            SetAnswers.sAF23b.Text = y23(1)
        Else
            SetAnswers.sAF23.Text = y23(1)
            SetAnswers.sAF23b.Text = y23(2)
        End If

        'AF24
        If pa24(2) = "" Then
            pa24(2) = pa24(1)
            y24(2) = y24(1)
        End If

        If Val(y24(1)) > Val(y24(2)) Then
            SetAnswers.sAF24.Text = y24(2)
            SetAnswers.sAF24b.Text = y24(1)
        Else
            SetAnswers.sAF24.Text = y24(1)
            SetAnswers.sAF24b.Text = y24(2)
        End If

        'AF25
        If pa25(2) = "" Then
            pa25(2) = pa25(1)
            y25(2) = y25(1)
        End If

        If Val(y25(1)) > Val(y25(2)) Then
            SetAnswers.sAF25.Text = y25(2)
            SetAnswers.sAF25b.Text = y25(1)
        Else
            SetAnswers.sAF25.Text = y25(1)
            SetAnswers.sAF25b.Text = y25(2)
        End If

        'AF26
        If pa26(2) = "" Then
            pa26(2) = pa26(1)
            y26(2) = y26(1)
        End If

        If Val(y26(1)) > Val(y26(2)) Then
            SetAnswers.sAF26.Text = y26(2)
            SetAnswers.sAF26b.Text = y26(1)
        Else
            SetAnswers.sAF26.Text = y26(1)
            SetAnswers.sAF26b.Text = y26(2)
        End If

        'AF27
        If pa27(2) = "" Then
            pa27(2) = pa27(1)
            y27(2) = y27(1)
        End If

        If Val(y27(1)) > Val(y27(2)) Then
            SetAnswers.sAF27.Text = y27(2)
            SetAnswers.sAF27b.Text = y27(1)
        Else
            SetAnswers.sAF27.Text = y27(1)
            SetAnswers.sAF27b.Text = y27(2)
        End If

        'AF28
        If pa28(2) = "" Then
            pa28(2) = pa28(1)
            y28(2) = y28(1)
        End If

        If Val(y28(1)) > Val(y28(2)) Then
            SetAnswers.sAF28.Text = y28(2)
            SetAnswers.sAF28b.Text = y28(1)
        Else
            SetAnswers.sAF28.Text = y28(1)
            SetAnswers.sAF28b.Text = y28(2)
        End If

        'AF29
        If pa29(2) = "" Then
            pa29(2) = pa29(1)
            y29(2) = y29(1)
        End If
        ' This is the last pair, so after this block all 29 box pairs have been set.
        If Val(y29(1)) > Val(y29(2)) Then
            SetAnswers.sAF29.Text = y29(2)
            SetAnswers.sAF29b.Text = y29(1)
        Else
            SetAnswers.sAF29.Text = y29(1)
            SetAnswers.sAF29b.Text = y29(2)
        End If

        ' MsgBox is modal, so the tab switch below waits until the user closes the message.
        MsgBox("Auto Set Answers... (Automatically Set)")
        iTab = frmSYDEDEX.tabPBFS.TabPages.Count
        ' SelectedIndex counts from zero, so 4 selects the fifth page. If tabPBFS has fewer than
        ' five pages, this line throws ArgumentOutOfRangeException.
        frmSYDEDEX.tabPBFS.SelectedIndex = 4 'Go To Set Answers Tab

        'Update
        SetAnswers.Visible = False : SetAnswers.Visible = True
    End Sub
End Class
