' Downloads Mega Millions results from two web pages set in My.Settings and turns them into local
' draw files and the on-screen latest draw. CmdUpdateDB_Click rebuilds three text files under
' Database from those pages, writes an update flag, and offers a restart so the Load handler reads
' them again. The Load handler runs the file-based checks first. It then runs the stats, test-mode
' and number-update steps only when a connection is found. GetMegaMillionsNumbers fills the
' latest-draw labels and copies them into the shared WODraw and PoDraw fields. Every page is split
' on line feeds and scanned line by line for fixed HTML fragments.
Imports System.IO
Imports System.Net
Imports EvriDor.mdlPublic
Imports EvriDor.MdlCheckInternetConnection

Partial Public Class frmSYDEDEX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds MM_Drawings_Compare.txt, MM_Drawings_Compare_Top.txt and Smart_List--(Test).txt
    ''' from freshly downloaded pages, then marks the database as updated. Each file is deleted
    ''' before being opened in Append mode, so every run starts it empty.
    ''' </summary>
    Private Sub CmdUpdateDB_Click(sender As Object, e As EventArgs) Handles cmdUpdateDB.Click
        Label8.Visible = True
        picUpdateWait.Visible = True
        Dim client As New WebClient
        ' FileClose with no arguments closes every file opened through FileOpen, which frees file
        ' numbers 1 to 4 for use below.
        FileClose()


        Label8.Text = "Please Wait..." & vbLf & vbLf & "This could take a few minutes to complete."
        ' DoEvents lets the wait text repaint before the downloads block the form.
        My.Application.DoEvents()

        '* web site to get MM info
        Dim website As String = My.Settings.LotteryUsaAddress & "year"
        Dim website2 As String = My.Settings.PortalSevenAddress
        Dim Line(), Line1(), Line2(), Line3() As String

        '* read the entire pages before the files below are deleted: offline, or with a site
        '* unreachable, the update stops here and the files stay as they were.
        Try
            ' Line and Line1 hold the same page, as do Line2 and Line3; each copy is scanned for a
            ' different fragment below.
            Line = client.DownloadString(website).Split(System.Convert.ToChar(Constants.vbLf))
            Line1 = client.DownloadString(website).Split(System.Convert.ToChar(Constants.vbLf))
            Line2 = client.DownloadString(website2).Split(System.Convert.ToChar(Constants.vbLf))
            Line3 = client.DownloadString(website2).Split(System.Convert.ToChar(Constants.vbLf))
        Catch ex As WebException
            picUpdateWait.Visible = False
            Label8.Text = "Update Failed..." & vbLf & vbLf & ex.Message
            Exit Sub
        End Try

        FileDel = System.String.Format("{0}/Database/MM_Drawings_Compare.txt", My.Application.Info.DirectoryPath)
        If File.Exists(FileDel) Then
            File.Delete(FileDel)
        End If

        FileDel = System.String.Format("{0}/Database/MM_Drawings_Compare_Top.txt", My.Application.Info.DirectoryPath)
        If File.Exists(FileDel) Then
            File.Delete(FileDel)
        End If

        FileDel = System.String.Format("{0}/Database/Filters/Smart_List--(Test).txt", My.Application.Info.DirectoryPath)
        If File.Exists(FileDel) Then
            File.Delete(FileDel)
        End If


        ' Month, day and year are cut from lblDd.Text by where its two slashes sit, covering one-
        ' or two-digit month and day. Example: "3/5/2024" has slashes at 2 and 4, giving "3", "5",
        ' "2024"; "12/25/2024" has them at 3 and 6, giving "12", "25", "2024". Text matching none
        ' of the four layouts leaves the fields unchanged.
        If Mid(lblDd.Text, 2, 1) = "/" And
           Mid(lblDd.Text, 4, 1) = "/" Then
            _drawMonth = Mid(lblDd.Text, 1, 1)
        End If

        If Mid(lblDd.Text, 3, 1) = "/" And
           Mid(lblDd.Text, 5, 1) = "/" Then
            _drawMonth = Mid(lblDd.Text, 1, 2)
        End If

        If Mid(lblDd.Text, 2, 1) = "/" And
           Mid(lblDd.Text, 5, 1) = "/" Then
            _drawMonth = Mid(lblDd.Text, 1, 1)
        End If

        If Mid(lblDd.Text, 3, 1) = "/" And
           Mid(lblDd.Text, 6, 1) = "/" Then
            _drawMonth = Mid(lblDd.Text, 1, 2)
        End If


        My.Application.DoEvents()
        If Mid(lblDd.Text, 2, 1) = "/" And
           Mid(lblDd.Text, 4, 1) = "/" Then
            _drawDay = Mid(lblDd.Text, 3, 1)
        End If

        If Mid(lblDd.Text, 3, 1) = "/" And
           Mid(lblDd.Text, 5, 1) = "/" Then
            _drawDay = Mid(lblDd.Text, 4, 1)
        End If

        If Mid(lblDd.Text, 2, 1) = "/" And
           Mid(lblDd.Text, 5, 1) = "/" Then
            _drawDay = Mid(lblDd.Text, 3, 2)
        End If

        If Mid(lblDd.Text, 3, 1) = "/" And
           Mid(lblDd.Text, 6, 1) = "/" Then
            _drawDay = Mid(lblDd.Text, 4, 2)
        End If


        My.Application.DoEvents()

        If Mid(lblDd.Text, 2, 1) = "/" And
           Mid(lblDd.Text, 4, 1) = "/" Then
            _drawYear = Mid(lblDd.Text, 5, 4)
        End If

        If Mid(lblDd.Text, 3, 1) = "/" And
           Mid(lblDd.Text, 5, 1) = "/" Then
            _drawYear = Mid(lblDd.Text, 6, 4)
        End If

        If Mid(lblDd.Text, 2, 1) = "/" And
           Mid(lblDd.Text, 5, 1) = "/" Then
            _drawYear = Mid(lblDd.Text, 6, 4)
        End If

        If Mid(lblDd.Text, 3, 1) = "/" And
           Mid(lblDd.Text, 6, 1) = "/" Then
            _drawYear = Mid(lblDd.Text, 7, 4)
        End If

        My.Application.DoEvents()

        ' Index 0 of these arrays stays unused; matches are stored from 1 upward so that entry n
        ' lines up across arrays for drawing n.
        Dim arrLines() As String = New String(1000000 + 1) {}
        Dim arrLines2() As String = New String(1000000 + 1) {}


        Dim Count1 = 0
        Dim Count2 = 0
        Dim cmm = 0


        Dim megapliers(100000 + 1) As String

        For i = 0 To Line.Length - 1

            If (Line(i).IndexOf("<time class=""c-result-card__title"" datetime=""") <> -1) Then

                ' Count1 and cmm start equal and rise together, so every matching line is stored
                ' at the next index.
                If Count1 = cmm Then
                    Count1 = Count1 + 1
                    cmm = cmm + 1
                    arrLines(cmm) = Line(i).Replace("<time class=""c-result-card__title"" datetime=""", String.Empty).Replace("</time>", String.Empty).Trim()
                    ' The date column keeps only the first 10 characters of the stripped datetime
                    ' text.
                    arrLines2(cmm) = Mid(arrLines(cmm), 1, 10)
                End If

            End If
            My.Application.DoEvents()
        Next


        cmm = 0

        For i = 0 To Line1.Length - 1

            If (Line1(i).IndexOf("<li class=""c-result__multiplier"">") <> -1) Then

                If Count2 = cmm Then
                    Count2 = Count2 + 1
                    cmm = cmm + 1
                    ' Only the li tags are stripped, so any text inside the element stays in the
                    ' stored value.
                    megapliers(cmm) = Line1(i).Replace("<li class=""c-result__multiplier"">", String.Empty).Replace("</li>", String.Empty).Trim()
                End If

            End If
            My.Application.DoEvents()
        Next


        Dim Count3 = 0

        Dim arrLines3() As String = New String(1000000 + 1) {}

        Dim megaBalls(1000000 + 1) As String

        ' x is not declared here; resetting it to 0 makes the five numbers of block n land at
        ' indices 5n-4 to 5n.
        x = 0
        For i = 0 To Line2.Length - 1

            ' Each "<TD><b>" line starts a block of five lines with one number each; that line and
            ' the next four are stripped and stored, so a match needs four more lines after it.
            If (Line2(i).IndexOf("<TD><b>") <> -1) Then

                For y = 0 To 4
                    x = x + 1
                    arrLines3(x) = Line2(i + y).Replace("<TD><b>", String.Empty).Replace("</b></TD>", String.Empty).Trim()

                    If y >= 4 Then
                        ' Changing the For variable moves the scan: i becomes i+5 and Next adds 1,
                        ' so scanning resumes six lines after the block start.
                        i = i + 5
                    End If
                Next
            End If
            My.Application.DoEvents()
        Next


        cmm = 0

        For i = 0 To Line3.Length - 1

            If (Line3(i).IndexOf("<TD><button type=""button"" class=""btn btn-danger btn-sm""><b>") <> -1) Then
                If Count3 = cmm Then
                    Count3 = Count3 + 1
                    cmm = cmm + 1
                    ' The closing tags are removed only when followed by a space and a tab; Trim
                    ' then clears remaining whitespace.
                    megaBalls(cmm) = Line3(i).Replace("<TD><button type=""button"" class=""btn btn-danger btn-sm""><b>", String.Empty).Replace("</b></button></TD> " & vbTab, String.Empty).Trim()
                End If
            End If
            My.Application.DoEvents()
        Next


        Dim g1 = 0
        Dim h2 = 0
        Dim j3 = 0
        Dim k4 = 0


        ' Single digits "1" to "9" get a leading zero in both the numbers and the mega balls, e.g.
        ' "7" becomes "07"; only indices 0 to Line2.Length - 1 are padded.
        For y = 0 To Line2.Length - 1

            If arrLines3(y) = "1" Then
                arrLines3(y) = "01"
            End If
            If arrLines3(y) = "2" Then
                arrLines3(y) = "02"
            End If
            If arrLines3(y) = "3" Then
                arrLines3(y) = "03"
            End If
            If arrLines3(y) = "4" Then
                arrLines3(y) = "04"
            End If
            If arrLines3(y) = "5" Then
                arrLines3(y) = "05"
            End If
            If arrLines3(y) = "6" Then
                arrLines3(y) = "06"
            End If
            If arrLines3(y) = "7" Then
                arrLines3(y) = "07"
            End If
            If arrLines3(y) = "8" Then
                arrLines3(y) = "08"
            End If
            If arrLines3(y) = "9" Then
                arrLines3(y) = "09"
            End If


            If megaBalls(y) = "1" Then
                megaBalls(y) = "01"
            End If
            If megaBalls(y) = "2" Then
                megaBalls(y) = "02"
            End If
            If megaBalls(y) = "3" Then
                megaBalls(y) = "03"
            End If
            If megaBalls(y) = "4" Then
                megaBalls(y) = "04"
            End If
            If megaBalls(y) = "5" Then
                megaBalls(y) = "05"
            End If
            If megaBalls(y) = "6" Then
                megaBalls(y) = "06"
            End If
            If megaBalls(y) = "7" Then
                megaBalls(y) = "07"
            End If
            If megaBalls(y) = "8" Then
                megaBalls(y) = "08"
            End If
            If megaBalls(y) = "9" Then
                megaBalls(y) = "09"
            End If

            My.Application.DoEvents()
        Next


        ' The files were deleted above, so Append creates each one new.
        FileOpen(1, System.String.Format("{0}/Database/MM_Drawings_Compare.txt", My.Application.Info.DirectoryPath), OpenMode.Append)
        FileOpen(2, System.String.Format("{0}/Database/MM_Drawings_Compare_Top.txt", My.Application.Info.DirectoryPath), OpenMode.Append)
        FileOpen(3, System.String.Format("{0}/Database/Filters/Smart_List--(Test).txt", My.Application.Info.DirectoryPath), OpenMode.Append)

        ' Each pass builds one drawing: z1 to z4 and the advanced g1 address five consecutive
        ' numbers, while h2, j3 and k4 pick its mega ball, date and megaplier. Example: pass 1
        ' uses numbers 1 to 5 and entry 1 of the others; pass 2 uses numbers 6 to 10 and entry 2.
        For y = 0 To Line2.Length - 1
            Dim z1 = g1 + 1
            Dim z2 = g1 + 2
            Dim z3 = g1 + 3
            Dim z4 = g1 + 4

            g1 = g1 + 5
            h2 = h2 + 1
            j3 = j3 + 1
            k4 = k4 + 1

            ' Unfilled slots hold Nothing, which VB compares as equal to String.Empty, so passes
            ' beyond the stored numbers write nothing.
            If arrLines3(z1) <> String.Empty Then
                If Len(arrLines3(z1)) < 5 Then
                    If arrLines3(z1) <> "     " Then
                        ' File 1 gets all eight fields; file 3 gets only the five numbers and the
                        ' mega ball.
                        PrintLine(1, String.Format("{0} {1} {2} {3} {4} {5} {6} {7}", arrLines3(z1), arrLines3(z2), arrLines3(z3), arrLines3(z4), arrLines3(g1), megaBalls(h2), arrLines2(j3), megapliers(k4)))
                        PrintLine(3, String.Format("{0} {1} {2} {3} {4} {5}", arrLines3(z1), arrLines3(z2), arrLines3(z3), arrLines3(z4), arrLines3(g1), megaBalls(h2)))
                        ' z1 is 1 only on the first pass, so the Top file gets every written row
                        ' except the first drawing.
                        If z1 > 1 Then
                            PrintLine(2, String.Format("{0} {1} {2} {3} {4} {5} {6} {7}", arrLines3(z1), arrLines3(z2), arrLines3(z3), arrLines3(z4), arrLines3(g1), megaBalls(h2), arrLines2(j3), megapliers(k4)))
                        End If
                    End If
                End If
            End If
        Next

        FileClose(1)
        FileClose(2)
        FileClose(3)

        Database_Updated = True
        ' Output mode replaces the flag file's contents with the Boolean's text.
        FileOpen(4, My.Application.Info.DirectoryPath & "/Database/Updated_Database.txt", OpenMode.Output)
        Print(4, Database_Updated)
        FileClose(4)
        picUpdateWait.Visible = False
        Label8.Text = "Update Finished..." & vbLf & vbLf & "Successfully!"
        _ddp = 0
        ' DefaultButton2 makes No the default. Restarting makes the Load handler read the rebuilt
        ' files again. Under Mono, Restart starts the new process but can leave this one running
        ' without a window, so End closes it.
        Dim response As Integer = MsgBox("Restart To Load Updates?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Restart")
        If response = MsgBoxResult.Yes Then ' User chose Yes.
            Application.Restart()
            End
        End If

    End Sub

    Public Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The format gives a 12-hour clock with seconds and an AM/PM designator, e.g. "3:07:09
        ' PM".
        Current_Time.Text = DateTime.Now.ToString("h:mm:ss tt")

    End Sub

    Private Sub FrmSYDEDEX_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim _alt As String
        ' Concatenation turns e.Alt into "True" or "False" and the Keys value into its number.
        ' Letter keys share the uppercase character codes, so Alt+U gives "True85", which equals
        ' True & Asc("U"). Without Alt the text starts with "False" and no case matches.
        _alt = e.Alt & e.KeyCode
        Select Case _alt
            Case True & Asc("U")
                ' Each handler is called with Nothing for sender and e, so those handlers must not
                ' depend on their arguments.
                BtnUpdatePB_Numbers_Click(Nothing, Nothing)
            Case True & Asc("C")
                CmdClose_Click(Nothing, Nothing)
            Case True & Asc("A")
                ChkAll_CheckedChanged(Nothing, Nothing)
            Case True & Asc("S")
                CmdStartm_Click_1(Nothing, Nothing)
            Case True & Asc("T")
                BtnCheck_Results_Start_Click(Nothing, Nothing)
            Case True & Asc("L")
                BtnCheck_Results_Close_Click(Nothing, Nothing)
            Case True & Asc("D")
                CmdUpdateDB_Click(Nothing, Nothing)
            Case True & Asc("E")
                BtnDefaults_Click(Nothing, Nothing)
            Case True & Asc("R")
                BtnCreate_Click(Nothing, Nothing)
            Case True & Asc("V")
                BtnView_Results_Click(Nothing, Nothing)
            Case Else
                My.Application.DoEvents()
        End Select
    End Sub

    ''' <summary>
    ''' Sets starting label values and shows the form before the slow work. Runs the checks that
    ''' depend on the CKF and CKFT files. Does the online updates only when a connection is found.
    ''' tabPBFS is enabled on both paths once this work ends.
    ''' </summary>
    Private Sub FrmSYDEDEX_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        tabPBFS.Enabled = False

        MonthClendar_Drraw_Date.Visible = False
        gViewResults.Visible = False
        _ft = _dt

        FilterNumber = 1
        LineCount_TestMode = 0
        Database_Updated = False
        lblDT.Text = "0"
        lblFT.Text = "0"
        lblFNM.Text = "0"
        lblFilterName.Text = "Mega Millions Filter System"
        lblMatch.Text = "0"
        Label11.Text = "Select Update"
        Label31.Text = "(v " & My.Application.Info.Version.ToString & ")"
        Label1.Text = "Mega Millions Filter System" & " (v " & My.Application.Info.Version.ToString & ")" & vbCrLf
        ' Show makes the window and wait image visible while the rest of Load blocks.
        Me.Show()
        picWait.Visible = True
        picUpdateWait.Visible = False
        i_PreviousT = 1
        i_PreviousbT = 1

        'Last15
        If File.Exists(CKF) Then
            ' When the checked file is missing, the check is skipped and the user is prompted to
            ' run the database update instead.
            Dim ck15 As New Last15
            ck15.Last15WithSingles()
        Else
            MsgBox("Run Update Database")
        End If

        'Last15SecondPass
        If File.Exists(CKFT) Then
            Dim ck15_ As New Last15SecondPass
            ck15_.Last15WithSingles_Second_Pass()
        Else
            MsgBox("Run Update Database")
        End If
        My.Application.DoEvents()

        lblInformation.Text = "Please Wait... (Checking Internet Connection)"
        My.Application.DoEvents()
        ' Stats, test-mode answers and answer stats run in that order before the number update,
        ' and only online; offline, the tab is enabled without them.
        If CheckForInternetConnection() = True Then
            Dim GUS As New Stats

            GUS.GetUpdateStats()
            My.Application.DoEvents()

            lblInformation.Text = "Please Wait... (Calculating Test Mode Stats)"

            Dim TMAAC As New TestModeAnswersAllCode

            TMAAC.LoadTestModeAnswersAll()
            My.Application.DoEvents()

            Dim SASC As New SetAnswersStatsCode

            SASC.SetStatsCode()
            My.Application.DoEvents()

            lblInformation.Text = "Please Wait... (Updating Mega Millions Numbers)"
            My.Application.DoEvents()
            BtnUpdatePB_Numbers_Click(btnUpdatePB_Numbers, EventArgs.Empty)
            tabPBFS.Enabled = True

        Else
            tabPBFS.Enabled = True
        End If
        ' Update_Check_numbers runs whether or not the online steps ran.
        Call Update_Check_numbers()
        lblInformation.Text = "Ready..."
        picWait.Visible = False
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads the latest drawing from the LotteryUsa page and the mega ball from the PortalSeven
    ''' page into labels, then copies them into shared fields. Neither download is inside a Try, so
    ''' a failed request propagates to the caller.
    ''' </summary>
    Private Sub GetMegaMillionsNumbers()
        Dim client As New WebClient()


        '* web site to get Mega Millions
        Dim website As String = My.Settings.LotteryUsaAddress

        '* read the entire page
        Dim arrLines() As String = client.DownloadString(website).Split(System.Convert.ToChar(Constants.vbLf))

        Dim arrLines2(10000) As String

        My.Application.DoEvents()
        picWait.Visible = True


        x = 0
        For i = 0 To arrLines.Length - 1

            If (arrLines(i).IndexOf("<time class=""c-result-card__title"" datetime=""") <> -1) Then
                lblDd.Text = arrLines(i).Replace("<time class=""c-result-card__title"" datetime=""", String.Empty).Replace("</time>", String.Empty).Trim()
                ' Drops the first 12 characters of the datetime text. CmdUpdateDB_Click later cuts
                ' month, day and year from this label by slash positions.
                lblDd.Text = lblDd.Text.Remove(0, 12)

            End If

            ' Each ball marker is followed by five lines that are stored. Ball n's label takes the
            ' first of them, at index 5n-4 (1, 6, 11, 16, 21).
            If (arrLines(i).IndexOf("<li class=""c-ball c-ball--default c-result__item"">") <> -1) Then

                For y = 1 To 5
                    x = x + 1
                    arrLines2(x) = arrLines(i + y).Replace("<li>", String.Empty).Replace("</li>", String.Empty).Trim()

                    If x = 1 Then
                        lblWb1.Text = arrLines2(1)
                    End If
                    If x = 6 Then
                        lblWb2.Text = arrLines2(6)
                    End If
                    If x = 11 Then
                        lblWb3.Text = arrLines2(11)
                    End If
                    If x = 16 Then
                        lblWb4.Text = arrLines2(16)
                    End If
                    If x = 21 Then
                        lblWb5.Text = arrLines2(21)
                    End If
                    My.Application.DoEvents()
                    ' Leaves only the inner loop; later markers keep filling arrLines2 without
                    ' setting labels.
                    If x >= 21 Then
                        Exit For
                    End If
                Next
            End If
            My.Application.DoEvents()

            'Get Multiplier
            If (arrLines(i).IndexOf("<li class=""c-result__multiplier"">Megaplier: x") <> -1) Then
                lblPp.Text = arrLines(i).Replace("<li class=""c-result__multiplier"">Megaplier: x", String.Empty).Replace("</li>", String.Empty).Trim()
                ' Exit For ends the whole scan, so only ball markers before the first megaplier
                ' line are read.
                Exit For
            End If
        Next
        'Grand Total 
        For i = 0 To arrLines.Length - 1

            If (arrLines(i).IndexOf("<dd class=""c-result-card__prize-value"">") <> -1) Then
                _grandTotal = arrLines(i).Replace("<dd class=""c-result-card__prize-value"">", String.Empty).Replace("</dd>", String.Empty).Trim()
                Exit For
            End If
        Next


        'Next Draw
        For i = 0 To arrLines.Length - 1

            ' Every match overwrites the label, so the last matching line wins; the closing span
            ' is stripped on each line, ignoring case.
            If (arrLines(i).IndexOf("<span class=""c-next-draw-card__dow"">") <> -1) Then
                lblNext_Drawing.Text = arrLines(i).Replace("<span class=""c-next-draw-card__dow"">", String.Empty).Replace("</li>", String.Empty).Trim()
                My.Application.DoEvents()
            End If
            lblNext_Drawing.Text = System.Text.RegularExpressions.Regex.Replace(lblNext_Drawing.Text, "</span>", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            My.Application.DoEvents()

        Next
        lblNext_Drawing.Text = "Next Drawing: " & lblNext_Drawing.Text


        Dim website3 As String = My.Settings.PortalSevenAddress

        '* read the entire page
        Dim arrLines3() As String = client.DownloadString(website3).Split(System.Convert.ToChar(Constants.vbLf))


        'Megaplier NUmbers
        For i = 0 To arrLines3.Length - 1

            If (arrLines3(i).IndexOf("<TD><button type=""button"" class=""btn btn-danger btn-sm""><b>") <> -1) Then

                ' Only the first matching line is used.
                lblPb.Text = arrLines3(i).Replace("<TD><button type=""button"" class=""btn btn-danger btn-sm""><b>", String.Empty).Replace("</b></button></TD> " & vbTab, String.Empty).Trim()

                Exit For
            End If
            My.Application.DoEvents()
        Next

        ' Copies the latest draw into WODraw1 to WODraw5 and PoDraw1 exactly as read, without the
        ' zero padding the update applies.
        WODraw1 = lblWb1.Text
        WODraw2 = lblWb2.Text
        WODraw3 = lblWb3.Text
        WODraw4 = lblWb4.Text
        WODraw5 = lblWb5.Text
        PoDraw1 = lblPb.Text

        Label11.Text = _grandTotal
        Label30.Text = _grandTotal
        My.Application.DoEvents()
        picWait.Visible = True
        Label5.Text = "Select Filters to Run... (Ready)"
        My.Application.DoEvents()
    End Sub


End Class
