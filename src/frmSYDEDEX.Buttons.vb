' Handles the form's buttons, option check boxes and resume list. One button resets the tally
' labels and then creates a Results instance and calls Check_Results. Another refuses to show
' anything while lblTotalF reads zero, and otherwise copies rows from the shared WB1_DgV to PB_DgV
' and Win_Total arrays into the grid on ViewResults. A third reads a chosen text file from
' Database/Filters, slices each line at fixed columns and shows the pieces in dgvViewResults. The
' five option boxes and CmbResume are kept mutually exclusive, and chkAll pushes its state onto
' every enabled filter box.
Partial Public Class frmSYDEDEX
    Inherits System.Windows.Forms.Form

#Region "Buttons"
#Region "Buttons On Tab Page BunchFlags"

    Private Sub BtnCheck_Results_Close_Click(sender As System.Object, e As System.EventArgs) Handles btnCheck_Results_Close.Click
        ' Sends the tab control back to its first page and hides the calendar.
        tabPBFS.SelectedIndex = 0
        MonthClendar_Drraw_Date.Visible = False
    End Sub

    Private Sub BtnCheck_Results_Start_Click(sender As System.Object, e As System.EventArgs) Handles btnCheck_Results_Start.Click
        ' Every tally label is reset to 0 before the run, and the Integer 0 is turned into the
        ' text "0" by implicit conversion. lblTotalF is the label BtnView_Results_Click tests, so
        ' viewing is refused until something sets it above zero again.
        _lblNumbers_0.Text = 0
        _lblNumbers_1.Text = 0
        _lblNumbers_2.Text = 0
        _lblNumbers_3.Text = 0
        _lblNumbers_4.Text = 0
        _lblNumbers_5.Text = 0
        _lblNumbers_6.Text = 0
        _lblNumbers_7.Text = 0
        _lblNumbers_8.Text = 0
        RsTotal.Text = 0
        lblTotalF.Text = 0
        lblCost.Text = 0
        lblw.Text = 0
        lblwpp.Text = 0
        ' A new Results instance is made on each click. The calendar is hidden only after
        ' Check_Results returns.
        Dim Check_Results_Instance As New Results
        Check_Results_Instance.Check_Results()
        MonthClendar_Drraw_Date.Visible = False

    End Sub

    Private Sub BtnCreate_Click(sender As System.Object, e As System.EventArgs) Handles btnCreate.Click
        tabPBFS.SelectedIndex = 0
        ' A new MasterDataBase is made on each click, after the first tab has been selected.
        Dim mdb As New MasterDataBase
        mdb.CreateMasterDatabase()
        MonthClendar_Drraw_Date.Visible = False


    End Sub

    Private Sub BtnDefaults_Click(sender As System.Object, e As System.EventArgs) Handles btnDefaults.Click

        ' Puts fixed defaults into the min and max boxes of five positions, and each range
        ' overlaps its neighbours: the first is 1 to 51, the second 4 to 60. The last box gets
        ' only a maximum.
        txtFirstNumberMinMD.Text = "1"
        txtFirstNumberMaxMD.Text = "51"
        txtSecondNumberMinMD.Text = "4"
        txtSecondNumberMaxMD.Text = "60"
        txtThirdNumberMinMD.Text = "9"
        txtThirdNumberMaxMD.Text = "61"
        txtForthNumberMinMD.Text = "20"
        txtForthNumberMaxMD.Text = "69"
        txtFifthNumberMinMD.Text = "32"
        txtFifthNumberMaxMD.Text = "70"
        txtPoweBallMaxMD.Text = "25"

    End Sub

    Private Sub BtnPrintTcks_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintTcks.Click
        ' Show is modeless and each click builds a new PrintTickets form, so several can be open
        ' at once.
        Dim Print_Tickets As New PrintTickets()
        Print_Tickets.Show()
    End Sub

    Private Sub BtnPrize_Chart_Click(sender As System.Object, e As System.EventArgs) Handles btnPrize_Chart.Click
        ' Only shows the prize chart panel; Button11_Click hides it again.
        Prize_Chart.Visible = True
    End Sub

    Private Sub BtnView_Results_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnView_Results.Click
        ' Val reads the leading number of the label text, so "0", an empty label or one that
        ' starts with a non-digit gives 0 and leads to the message.
        If Val(lblTotalF.Text) > 0 Then
            ' ViewResults is the default form instance, reused on every click, so old rows are
            ' cleared first to avoid appending them again. It is shown first, so that its Load, on
            ' the first showing, runs before the grid is set up and filled.
            ViewResults.Show()
            ViewResults.DgvView_Results.Rows.Clear()
            With ViewResults.DgvView_Results
                ' Setting ColumnCount to 8 adds or trims columns as needed, and the names are
                ' written again on every click.
                .ColumnCount = 8
                .Columns(0).Name = "WB1:  "
                .Columns(1).Name = "WB2"
                .Columns(2).Name = "WB3"
                .Columns(3).Name = "WB4"
                .Columns(4).Name = "WB5"
                .Columns(5).Name = "MB"
                .Columns(6).Name = "Winnings"
                .Columns(7).Name = "Megaplier"
            End With
            ' Rows are read from index 1 up to x_Count, so index 0 of these arrays is never shown.
            For x = 1 To x_Count
                ' AndAlso binds tighter than OrElse, so a row is shown when any one of the five
                ' white-ball values lies in 1 to 70. For example, 0, 0, 12, 0, 0 or 0, 0, 0, 69, 70
                ' is shown, while a row whose five values are all 0 is skipped.
                If WB1_DgV(x) > 0 AndAlso WB1_DgV(x) < 71 OrElse WB2_DgV(x) > 0 AndAlso WB2_DgV(x) < 71 OrElse WB3_DgV(x) > 0 AndAlso WB3_DgV(x) < 71 OrElse WB4_DgV(x) > 0 AndAlso WB4_DgV(x) < 71 OrElse WB5_DgV(x) > 0 AndAlso WB5_DgV(x) < 71 Then
                    ' Each row holds the five white values, then PB_DgV, then two amounts
                    ' formatted as currency in the current culture; for example, 2 becomes "$2.00"
                    ' under en-US.
                    Dim rowValues() As String = {WB1_DgV(x), WB2_DgV(x), WB3_DgV(x), WB4_DgV(x), WB5_DgV(x), PB_DgV(x), Format(Win_Total_DG(x), "Currency"), Format(Win_Total_PowerP_DG(x), "Currency")}
                    ViewResults.DgvView_Results.Rows.Add(rowValues)
                    ' Yields after each row so the grid repaints while it fills, which also lets
                    ' other clicks run in the middle of the loop.
                    My.Application.DoEvents()
                End If
            Next
            ' The styling is applied after the rows are added and does not depend on how many were
            ' shown.
            With ViewResults.DgvView_Results ' Defines user interface settings
                .GridColor = Color.Black
                .BackgroundColor = Color.LightGray
                .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With

        Else
            MsgBox("Nothing To View..." & vbLf & "Run Filter Results First.")
        End If

    End Sub

#End Region


#End Region

    Private Sub BtnViewResults_Click(sender As System.Object, e As System.EventArgs) Handles btnViewResults.Click
        ' An empty combo means no filter file has been chosen. The method leaves before the grid
        ' or any file is touched.
        If cmbViewResults.Text = String.Empty Then
            MsgBox("No Results Filter selected!" & vbCrLf &
                   "Select a Results Filter to view from list")
            Exit Sub
        End If
        ' The file name is the combo text plus ".txt". It is kept in _filterFile, which both
        ' DbCount and the FileOpen path use.
        _filterFile = String.Format("{0}.txt", cmbViewResults.Text)
        dgvViewResults.Rows.Clear()
        With dgvViewResults
            .ColumnCount = 6
            .Columns(0).Name = "WB1"
            .Columns(1).Name = "WB2"
            .Columns(2).Name = "WB3"
            .Columns(3).Name = "WB4"
            .Columns(4).Name = "WB5"
            .Columns(5).Name = "MB"
        End With
        dgvViewResults.Visible = True
        gViewResults.Visible = True
        ' CountTotal is read only after DbCount has run on the same file name. That value fixes
        ' how many lines the loop below reads.
        DbCount(_filterFile)
        FileLength = CountTotal

        'All_Numbers() is defined as one
        '    extra line larger than  FileLength
        'All_Numbers(i) starts at 1
        'All_Numbers(o) empty
        Dim All_Numbers(FileLength) As String
        ' Only slots 1 to 6 of this array are filled.
        Dim no(7) As String
        ' FreeFile gives the next unused file number. It is kept in FileNumber and released by
        ' FileClose after the loop.
        FileNumber = FreeFile()
        ' The path is built under the application folder, in Database/Filters.
        FileOpen(FileNumber, String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, _filterFile), OpenMode.Input)
        For i = 1 To FileLength
            All_Numbers(i) = LineInput(FileNumber)
            ' Each line is read as fixed-width fields: six two-character numbers starting at
            ' columns 1, 4, 7, 10, 13 and 16, each followed by one separator character. For
            ' example, "03 11 25 40 62 07" gives 03, 11, 25, 40, 62 and 07. Mid is 1-based and
            ' returns a shorter or empty piece when the line is short.
            no(6) = Mid(All_Numbers(i), 16, 2)
            no(5) = Mid(All_Numbers(i), 13, 2)
            no(4) = Mid(All_Numbers(i), 10, 2)
            no(3) = Mid(All_Numbers(i), 7, 2)
            no(2) = Mid(All_Numbers(i), 4, 2)
            no(1) = Mid(All_Numbers(i), 1, 2)
            ' Copies the slices into a zero-based array, so items(0) to items(5) match grid
            ' columns WB1 to MB.
            Dim items(5) As String
            items(0) = no(1)
            items(1) = no(2)
            items(2) = no(3)
            items(3) = no(4)
            items(4) = no(5)
            items(5) = no(6)
            dgvViewResults.Rows.Add(items)
            ' Lets the form repaint while a long file loads.
            My.Application.DoEvents()
        Next
        FileClose(FileNumber)
        With dgvViewResults
            .GridColor = Color.Black
            .BackgroundColor = Color.LightGray
            .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowsDefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        ' Hides the group that holds the filter-file grid, which BtnViewResults_Click made
        ' visible.
        gViewResults.Visible = False
    End Sub

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        Prize_Chart.Visible = False
    End Sub

    Private Sub BtnSelectResume_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectResume.Click
        ' A blank resume choice does nothing, so the option boxes keep their state.
        If CmbResume.Text Is Nothing OrElse CmbResume.Text = String.Empty Then
            Exit Sub
        End If
        ' Picking a resume entry clears all five option boxes, so a resume and an option are never
        ' both selected.
        chkBoxSD.Checked = False
        chkBoxSL.Checked = False
        chkBoxTM.Checked = False
        chkBoxMD.Checked = False
        chkBoxCA.Checked = False
    End Sub

    Private Sub ChkAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAll.CheckedChanged
        ' The caption follows the check state. The next two lines set Checked to the value it
        ' already has, so they raise no further CheckedChanged.
        If chkAll.CheckState = CheckState.Unchecked Then
            chkAll.Text = "Check All"
        Else : chkAll.Text = "UnCheck All"
        End If
        If chkAll.Text = "Check All" Then chkAll.Checked = False
        If chkAll.Text = "UnCheck All" Then chkAll.Checked = True
        ' Only enabled filter boxes follow chkAll. A disabled box keeps whatever state it had.
        If ChkFilter1.Enabled Then ChkFilter1.CheckState = chkAll.CheckState
        If ChkFilter2.Enabled Then ChkFilter2.CheckState = chkAll.CheckState
        If ChkFilter3.Enabled Then ChkFilter3.CheckState = chkAll.CheckState
        If ChkFilter4.Enabled Then ChkFilter4.CheckState = chkAll.CheckState
        If ChkFilter5.Enabled Then ChkFilter5.CheckState = chkAll.CheckState
        If ChkFilter6.Enabled Then ChkFilter6.CheckState = chkAll.CheckState
        If ChkFilter7.Enabled Then ChkFilter7.CheckState = chkAll.CheckState
        If ChkFilter8.Enabled Then ChkFilter8.CheckState = chkAll.CheckState
        If ChkFilter9.Enabled Then ChkFilter9.CheckState = chkAll.CheckState
        If ChkFilter10.Enabled Then ChkFilter10.CheckState = chkAll.CheckState
        If ChkFilter11.Enabled Then ChkFilter11.CheckState = chkAll.CheckState
        If ChkFilter12.Enabled Then ChkFilter12.CheckState = chkAll.CheckState
        If ChkFilter13.Enabled Then ChkFilter13.CheckState = chkAll.CheckState
        If ChkFilter14.Enabled Then ChkFilter14.CheckState = chkAll.CheckState
        If ChkFilter15.Enabled Then ChkFilter15.CheckState = chkAll.CheckState
        If ChkFilter16.Enabled Then ChkFilter16.CheckState = chkAll.CheckState
        If ChkFilter17.Enabled Then ChkFilter17.CheckState = chkAll.CheckState
        If ChkFilter18.Enabled Then ChkFilter18.CheckState = chkAll.CheckState
        If ChkFilter19.Enabled Then ChkFilter19.CheckState = chkAll.CheckState
        If ChkFilter20.Enabled Then ChkFilter20.CheckState = chkAll.CheckState
        If ChkFilter21.Enabled Then ChkFilter21.CheckState = chkAll.CheckState
        If ChkFilter22.Enabled Then ChkFilter22.CheckState = chkAll.CheckState
        If ChkFilter23.Enabled Then ChkFilter23.CheckState = chkAll.CheckState
        If ChkFilter24.Enabled Then ChkFilter24.CheckState = chkAll.CheckState
        If ChkFilter25.Enabled Then ChkFilter25.CheckState = chkAll.CheckState
        If ChkFilter26.Enabled Then ChkFilter26.CheckState = chkAll.CheckState
        If ChkFilter27.Enabled Then ChkFilter27.CheckState = chkAll.CheckState
        If ChkFilter28.Enabled Then ChkFilter28.CheckState = chkAll.CheckState
        If ChkFilter29.Enabled Then ChkFilter29.CheckState = chkAll.CheckState
    End Sub

    Private Sub ChkBoxMD_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkBoxMD.CheckedChanged
        ' Checking MD clears the other four boxes and the resume text. Each box that is unchecked
        ' fires its own handler, but those act only when Checked is true, so the chain stops after
        ' one step.
        If chkBoxMD.Checked Then
            chkBoxCA.Checked = False
            chkBoxSD.Checked = False
            chkBoxSL.Checked = False
            chkBoxTM.Checked = False
            CmbResume.Text = String.Empty
        End If
    End Sub
    Private Sub ChkBoxSD_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkBoxSD.CheckedChanged
        ' Same exclusivity rule for SD: one option box at a time, and no resume entry.
        If chkBoxSD.Checked Then
            chkBoxCA.Checked = False
            chkBoxMD.Checked = False
            chkBoxSL.Checked = False
            chkBoxTM.Checked = False
            CmbResume.Text = String.Empty
        End If
    End Sub

    Private Sub ChkBoxSL_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkBoxSL.CheckedChanged
        ' Same exclusivity rule for SL.
        If chkBoxSL.Checked Then
            chkBoxCA.Checked = False
            chkBoxSD.Checked = False
            chkBoxMD.Checked = False
            chkBoxTM.Checked = False
            CmbResume.Text = String.Empty
        End If
    End Sub

    Private Sub ChkBoxTM_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkBoxTM.CheckedChanged
        ' Same exclusivity rule for TM.
        If chkBoxTM.Checked Then
            chkBoxCA.Checked = False
            chkBoxSD.Checked = False
            chkBoxSL.Checked = False
            chkBoxMD.Checked = False
            CmbResume.Text = String.Empty
        End If
    End Sub

    Private Sub CmbResume_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbResume.SelectedIndexChanged
        ' If the check-box handlers' clearing of the text raises this event, the empty-text test
        ' keeps it from unchecking the box that was just checked.
        If String.IsNullOrEmpty(CmbResume.Text) = False Then
            chkBoxCA.Checked = False
            chkBoxSD.Checked = False
            chkBoxSL.Checked = False
            chkBoxTM.Checked = False
            chkBoxMD.Checked = False
        End If
    End Sub

    Private Sub CmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' FileClose with no arguments closes every file opened through FileOpen, and then End
        ' stops the process at once.
        My.Application.DoEvents()
        FileClose()
        End
    End Sub

End Class
