' Event handlers of the main form cover tab navigation, loading saved filter names, a one-second
' progress timer and setting up an automatic run. The arrow pictures step the tab control one page
' and hide the calendar, chart and results grid on every click. Timer2 shows elapsed time and
' estimates a per-second rate by comparing the counters shown in lblFT and lblFNM with the values
' it kept in _noMatchKeepOld and _matchKeepOld on the tick before. The filter scans test for
' lotto_filter0 to lotto_filter100 files under Database/Filters and list the names found.
Imports System.IO

Partial Public Class frmSYDEDEX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves one page left unless the selection is at the first page (0) or there is none (-1).
    ''' </summary>
    Private Sub PicBackLeft_Click(sender As Object, e As EventArgs) Handles picBackLeft.Click
        Dim z = tabPBFS.TabPages.Count
        If Not tabPBFS.SelectedIndex = z Then
            If Not tabPBFS.SelectedIndex <= 0 Then
                tabPBFS.SelectedIndex = tabPBFS.SelectedIndex - 1
            End If
        End If
        MonthClendar_Drraw_Date.Visible = False
        Prize_Chart.Visible = False
        gViewResults.Visible = False
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The test uses the page count, not the current position, so stepping right is allowed only
    ''' while the control holds fewer than 8 pages.
    ''' </summary>
    Private Sub PicBackRight_Click(sender As Object, e As EventArgs) Handles picBackRight.Click
        Dim z = tabPBFS.TabPages.Count
        If Not tabPBFS.SelectedIndex = z Then
            If z < 8 Then
                tabPBFS.SelectedIndex = tabPBFS.SelectedIndex + 1
            End If
        End If
        MonthClendar_Drraw_Date.Visible = False
        Prize_Chart.Visible = False
        gViewResults.Visible = False
        Application.DoEvents()
    End Sub

    Private Sub Prize_Chart_Load(sender As Object, e As EventArgs) Handles Prize_Chart.Load
        Prize_Chart.Visible = False
    End Sub

    Private Sub TabCheck_Results_Click(sender As Object, e As EventArgs) Handles tabCheck_Results.Click
        Prize_Chart.Visible = False
    End Sub

    Private Sub TabCheck_Results_Enter(sender As Object, e As EventArgs) Handles tabCheck_Results.Enter
        'Write filter numbers to main toplayer.
        lblInformation.Text = "Please Wait... (Checking Internet Connection)"
        Application.DoEvents()

        ' Copies the six label values into the shared draw fields, and DoEvents above repaints the
        ' waiting message before the copy.
        WODraw1 = lblWb1.Text
        WODraw2 = lblWb2.Text
        WODraw3 = lblWb3.Text
        WODraw4 = lblWb4.Text
        WODraw5 = lblWb5.Text
        PoDraw1 = lblPb.Text
        lblInformation.Text = "Ready..."

        Dim objf As New Results
        MonthClendar_Drraw_Date.Visible = False
    End Sub

    Private Sub TabMain_Click(sender As Object, e As EventArgs) Handles tabMain.Click
        MonthClendar_Drraw_Date.Visible = False
        gViewResults.Visible = False
    End Sub

    ''' <summary>
    ''' Looks for lotto_filter0.txt through lotto_filter100.txt, 101 names in all. Dir returns an
    ''' empty string when a file is absent, so a length above zero means the file exists. CmbResume
    ''' is cleared first, so a second click does not list a file twice.
    ''' </summary>
    Private Sub TabSetings_Click(sender As Object, e As EventArgs) Handles tabSetings.Click
        CmbResume.Items.Clear()
        ' x is not declared in this method, so the counter is shared state and is left at 101
        ' after the loop.
        x = 0
        Do Until x > 100
            If Len(Dir(String.Format("{0}/Database/Filters/lotto_filter{1}.txt", My.Application.Info.DirectoryPath, x))) > 0 Then
                CmbResume.Items.Add(String.Format("lotto_filter{0}", x))
            End If
            Application.DoEvents()
            x += 1
        Loop
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        'Elapsed search time:
        If Label5.Text = "Running Filter..." Then
            btnViewResults.Enabled = False
            cmdStartm.Enabled = False
            Elapse_Time.Visible = True
        Else
            btnViewResults.Enabled = True
            cmdStartm.Enabled = True
        End If
        If Elapse_Time.Visible = True Then
            ' The label stays shown once a run has started, so it counts only while a run is in
            ' progress (only the finished text or the initial title means none is) and else keeps
            ' showing the time reached.
            If Not (lblFilterName.Text = "Finished..." OrElse lblFilterName.Text = "Mega Millions Filter System") Then PBFS_sec += 1
            ' Each carry runs on into the next in the same tick, so 0:0:59:59 goes on to 0:1:0:0.
            If PBFS_sec = 60 Then
                PBFS_sec = 0
                PBFS_min += 1
            End If
            If PBFS_min = 60 Then
                PBFS_min = 0
                PBFS_hr += 1
            End If
            If PBFS_hr = 24 Then
                PBFS_hr = 0
                PBFS_min = 0
                PBFS_sec = 0
                PBFS_day += 1
            End If
            Elapse_Time.Text = "Elapsed Time: " & String.Format("{0}:{1}:{2}:{3} ", PBFS_day, PBFS_hr, PBFS_min, PBFS_sec)
        End If
        ' The rate is seeded once, from lblFT if it holds a positive count and else from lblFNM;
        ' after that this step is skipped because Start_Total is no longer 0.
        If Start_Total = 0 AndAlso Val(lblFT.Text) > 0 Then
            Start_Total = Val(lblFT.Text)
        ElseIf Start_Total = 0 AndAlso Val(lblFNM.Text) > 0 Then
            Start_Total = Val(lblFNM.Text)
        End If
        If Start_Total < 0 Then Start_Total = 0
        If Start_Total = 0 Then
            'Do nothing.
        Else
            ' The rate is how much each counter grew since the last tick. Example: lblFNM 1500
            ' with 1200 kept from the last tick gives 300. The lblFT delta is recomputed only when
            ' lblFT has changed, else the last delta is kept, and the larger of the two becomes
            ' the rate.
            Start_Total_FNM = Val(lblFNM.Text) - _noMatchKeepOld
            If Not Val(lblFT.Text) = _matchKeepOld Then
                Start_Total_FT = Val(lblFT.Text) - _matchKeepOld
            End If
            Start_Total = MdlFindMax.FindMax(Start_Total_FT, Start_Total_FNM)
        End If
        ' The remaining work is the gap between lblDT and lblFT whichever is larger. Example: 1000
        ' and 400 give 600.
        End_Total = MdlFindMax.FindMax(Val(lblDT.Text), Val(lblFT.Text)) - MdlFindMin.FindMin(Val(lblDT.Text), Val(lblFT.Text))
        lblPerSecond.Text = "Calculations Second: (" & Start_Total & ")"
        ' Remaining work divided by the per-second rate. Example: 600 / 300 = 2. With no rate yet
        ' (Start_Total 0) the previous estimate stays.
        If Start_Total <> 0 Then Calculate_Total = End_Total / Start_Total
        Remain_Time = Calculate_Total
        Elapse_Time.Visible = True
        lblRemaining_Time.Visible = True
        lblPerSecond.Visible = True
        ' The current counts are kept only after the deltas above are computed, so the next tick
        ' measures one second of growth.
        _noMatchKeepOld = Val(lblFNM.Text)
        _matchKeepOld = Val(lblFT.Text)
        ' Holding the interval at 1000 ms is what makes each PBFS_sec step one second and
        ' Start_Total a per-second figure.
        Timer2.Interval = 1000
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' While chkBoxSD is checked the four filter boxes are disabled, and Exit Sub keeps them from
    ''' being enabled again below.
    ''' </summary>
    Private Sub TabMain_GotFocus(sender As Object, e As EventArgs) Handles tabMain.GotFocus
        If chkBoxSD.Checked Then
            ChkFilter1.Enabled = False
            ChkFilter14.Enabled = False
            ChkFilter18.Enabled = False
            ChkFilter24.Enabled = False
            Exit Sub
        End If
        ChkFilter1.Enabled = True
        ChkFilter14.Enabled = True
        ChkFilter18.Enabled = True
        ChkFilter24.Enabled = True
    End Sub

    ''' <summary>
    ''' Both combo boxes are cleared and refilled with the same names. Afterwards _filterFile holds
    ''' the highest numbered file found, or keeps its previous value when none exist.
    ''' </summary>
    Private Sub Update_Check_numbers()
        cmbViewResults.Items.Clear()
        CmbResume.Items.Clear()
        'Find Saved Filters.
        x = 0
        Do Until x > 100
            If Len(Dir(String.Format("{0}/Database/Filters/lotto_filter{1}.txt", My.Application.Info.DirectoryPath, x))) > 0 Then
                _filterFile = String.Format("lotto_filter{0}", x)
                cmbViewResults.Items.Add(_filterFile)
                CmbResume.Items.Add(_filterFile)
            End If
            Application.DoEvents()
            x += 1
        Loop
    End Sub

    Private Sub BtnSetAanswers_Click(sender As Object, e As EventArgs) Handles btnSetAanswers.Click
        Dim objf = New SetAnswers()
        SetAnswers.Show()
    End Sub

    ''' <summary>
    ''' This runs on every change, unchecking included, so chkBoxCA changing always clears the other
    ''' four boxes.
    ''' </summary>
    Private Sub chkBoxCA_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxCA.CheckedChanged
        chkBoxSD.Checked = False
        chkBoxSL.Checked = False
        chkBoxTM.Checked = False
        chkBoxMD.Checked = False
    End Sub

    Private Sub btnAutoSA_Click(sender As Object, e As EventArgs) Handles btnAutoSA.Click
        ' AutoSetA is set before the labels change or any box is ticked, so code run by those
        ' changes can already see it.
        AutoSetA = True
        ' Pads 1 to 9 to two digits. The label text is compared as text, so "01" is left as it is,
        ' and so is an empty or non-numeric label.
        For x = 1 To 9
            If lblWb1.Text = CStr(x) Then lblWb1.Text = "0" & x
            If lblWb2.Text = CStr(x) Then lblWb2.Text = "0" & x
            If lblWb3.Text = CStr(x) Then lblWb3.Text = "0" & x
            If lblWb4.Text = CStr(x) Then lblWb4.Text = "0" & x
            If lblWb5.Text = CStr(x) Then lblWb5.Text = "0" & x
            If lblPb.Text = CStr(x) Then lblPb.Text = "0" & x
        Next
        ' The file is overwritten, not appended, and holds one line of the six padded values
        ' separated by spaces, such as 03 12 25 40 51 07.
        Dim SW As New StreamWriter(My.Application.Info.DirectoryPath & "/Database/Filters/Smart_List_Test.txt", False)
        SW.Write(lblWb1.Text & " " & lblWb2.Text & " " & lblWb3.Text & " " & lblWb4.Text & " " & lblWb5.Text & " " & lblPb.Text)
        SW.Close()
        Application.DoEvents()

        ' After the boxes are ticked the view switches to the page at index 1.
        chkAll.Checked = True
        chkBoxSL.Checked = True
        tabPBFS.SelectedIndex = 1
        Application.DoEvents()
    End Sub

    Private Sub cmbViewResults_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbViewResults.SelectedIndexChanged
    End Sub

    Private Sub lblFT_Click(sender As Object, e As EventArgs) Handles lblFT.Click
    End Sub

    Private Sub btnSAO_Click(sender As Object, e As EventArgs) Handles btnSAO.Click
        ' Shows the SetAnswersOptions form by making its instance visible, so no new instance is
        ' created here.
        SetAnswersOptions.Visible = True
    End Sub

End Class
