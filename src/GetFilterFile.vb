Module GetFilterFile

    ''' <summary>
    ''' The checks run in the order MD, SD, SL, TM, and each checked branch unchecks the other
    ''' boxes, so the first checked box wins. Every branch also clears CmbResume, so a resume name
    ''' is used only when no box is checked, and only by the run's first stage. With nothing
    ''' selected, the argument is returned unchanged.
    ''' </summary>
    Public Function GetFilterFileName(filterFile As String) As String

        ' A run that is not test mode works on the whole history again, as after the start: the
        ' position lists that only test mode fills (read by Filter28) are emptied again.
        If Test_Mode = True AndAlso frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
            Test_Mode = False
            ReDim fpo(100000), spo(100000), tpo(100000), frpo(100000), fipo(100000)
            Call New Last15().Last15WithSingles()
            Call New Last15SecondPass().Last15WithSingles_Second_Pass()
        End If

        If frmSYDEDEX.chkBoxMD.CheckState = CheckState.Checked Then
            Test_Mode = False
            filterFile = "Smart_List.txt"
            ' Changing CheckState raises each box's CheckStateChanged event.
            frmSYDEDEX.chkBoxTM.CheckState = CheckState.Unchecked
            frmSYDEDEX.chkBoxSD.CheckState = CheckState.Unchecked
            frmSYDEDEX.chkBoxSL.CheckState = CheckState.Unchecked
            frmSYDEDEX.CmbResume.Text = String.Empty
        End If

        If frmSYDEDEX.chkBoxSD.CheckState = CheckState.Checked Then
            Test_Mode = False
            filterFile = "Smart_List_Small.txt"
            frmSYDEDEX.chkBoxMD.CheckState = CheckState.Unchecked
            frmSYDEDEX.chkBoxTM.CheckState = CheckState.Unchecked
            frmSYDEDEX.chkBoxSL.CheckState = CheckState.Unchecked
            frmSYDEDEX.CmbResume.Text = String.Empty
        End If

        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            Test_Mode = False
            filterFile = "Smart_List_Test.txt"
            frmSYDEDEX.chkBoxMD.CheckState = CheckState.Unchecked
            frmSYDEDEX.chkBoxSD.CheckState = CheckState.Unchecked
            frmSYDEDEX.chkBoxTM.CheckState = CheckState.Unchecked
            frmSYDEDEX.CmbResume.Text = String.Empty
        End If

        If frmSYDEDEX.chkBoxTM.CheckState = CheckState.Checked Then
            Test_Mode = True
            filterFile = "Smart_List--(Test).txt"
            ' Test mode writes no stage output, so every stage reads and counts the whole list.
            FilterNumber = 1
            frmSYDEDEX.chkBoxMD.CheckState = CheckState.Unchecked
            frmSYDEDEX.chkBoxSD.CheckState = CheckState.Unchecked
            frmSYDEDEX.chkBoxSL.CheckState = CheckState.Unchecked
            frmSYDEDEX.CmbResume.Text = String.Empty
        End If

        If frmSYDEDEX.CmbResume.Text <> String.Empty Then
            Test_Mode = False
            filterFile = frmSYDEDEX.CmbResume.Text & ".txt"
            ' The run goes on from the saved stage N: its first stage reads this file and writes
            ' lotto_filter(N+1).txt.
            FilterNumber = Val(Mid(frmSYDEDEX.CmbResume.Text, 13)) + 1
            frmSYDEDEX.lblDT.Text = DbCount(filterFile)
            frmSYDEDEX.CmbResume.Text = String.Empty
            frmSYDEDEX.chkBoxMD.CheckState = CheckState.Unchecked
            frmSYDEDEX.chkBoxSD.CheckState = CheckState.Unchecked
            frmSYDEDEX.chkBoxSL.CheckState = CheckState.Unchecked
            frmSYDEDEX.chkBoxTM.CheckState = CheckState.Unchecked
        End If

        Return filterFile
    End Function

End Module
