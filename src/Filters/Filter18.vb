' Runs the odd/even stage of the same filter chain. Each five-number line scores 1 when its
' odd/even mix is accepted and 0 otherwise, and lines whose score lies within the SetAnswers
' bounds are kept. The constructor picks its input from the form's check boxes and the shared
' FilterNumber, then scans it. It writes the kept lines to lotto_filterN.txt, passes the kept
' count on through lblDT, and finally calls the form's start handler.
Imports System.IO

Namespace Filters
Public Class Filter18

    Sub New()
        FilterFile = GetFilterFileName(FilterFile)
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt" : FilterNumber = 1
        End If
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt" : FilterNumber = 1
        End If

        TestModeiCount = 1 : TestModeiCount_T = 1 : Start_Total = 0 : SALoad = True

        My.Application.DoEvents()
        ' Stage 1 counts its own input. Later stages read lotto_filter(N-1).txt and take its
        ' length from lblDT, which holds the number of lines the previous stage kept.
        If FilterNumber <= 1 Then
            frmSYDEDEX.Label5.Text = "Loading Database..." : My.Application.DoEvents()
            DbCount(FilterFile) : FileLength = CountTotal : frmSYDEDEX.lblDT.Text = FileLength
        End If
        If FilterNumber > 1 Then FilterFile = "lotto_filter" & FilterNumber - 1 & ".txt" : FileLength = CInt(frmSYDEDEX.lblDT.Text)
        If FilterNumber < 1 Then FilterNumber = 1
        My.Application.DoEvents() : Next_File = False

        ' Outside Smart List and test runs, this stage's output file is deleted first, because
        ' results are written later in append mode.
        FilterFileSave = "lotto_filter" & FilterNumber & ".txt"
        FileDel = My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFileSave
        '-------Delete Files-------
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If Test_Mode = False Then
                If IO.File.Exists(FileDel) = True Then IO.File.Delete(FileDel)
            End If
        End If
        If Test_Mode = True Then FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Filter18.txt" : If File.Exists(FileDel) = True Then File.Delete(FileDel)
        If Test_Mode = True Then FileDel = My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/Failed/Filter18.txt" : If File.Exists(FileDel) = True Then File.Delete(FileDel)
        '-------Start SubRoutine----------
        'Save Name
        frmSYDEDEX.lblFilterName.Text = "(ODD / Even)"
        frmSYDEDEX.Label5.Text = "Running Filter..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        'Variables
        Dim MixOk, OddCount, EvenCount As Integer, RL1() As String, ResultsArray() As String, a As Integer = 0

        ' The arrays are sized from FileLength and filled from index 1, so they hold up to
        ' FileLength lines.
        OddCount = 0 : EvenCount = 0 : ReDim RL1(FileLength) : ReDim ResultsArray(FileLength)

        Using sr1 As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "/Database/Filters/" & FilterFile)
        While sr1.Peek() >= 0
            ' There are six two-digit fields at columns 1, 4, 7, 10, 13 and 16, and only the first
            ' five are tested for odd or even.
            a = a + 1 : RL1(a) = sr1.ReadLine() : Dim sM(7) As String : sM(6) = Mid$(RL1(a), 16, 2) : sM(5) = Mid$(RL1(a), 13, 2) : sM(4) = Mid$(RL1(a), 10, 2) : sM(3) = Mid$(RL1(a), 7, 2) : sM(2) = Mid$(RL1(a), 4, 2) : sM(1) = Mid$(RL1(a), 1, 2)
            If CheckOddNumber(CInt(Val(sM(1)))) = True Then OddCount += 1 Else EvenCount += 1
            If CheckOddNumber(CInt(Val(sM(2)))) = True Then OddCount += 1 Else EvenCount += 1
            If CheckOddNumber(CInt(Val(sM(3)))) = True Then OddCount += 1 Else EvenCount += 1
            If CheckOddNumber(CInt(Val(sM(4)))) = True Then OddCount += 1 Else EvenCount += 1
            If CheckOddNumber(CInt(Val(sM(5)))) = True Then OddCount += 1 Else EvenCount += 1
            ' The accepted odd/even mixes are 3/2, 2/3, 4/1, 5/0 and 1/4. Because 0/5 is not
            ' listed, 02 04 06 08 10 leaves MixOk at 0 and scores 0, while 01 03 05 07 09 scores
            ' 1.
            If OddCount = 3 And EvenCount = 2 Then MixOk = 1
            If OddCount = 2 And EvenCount = 3 Then MixOk = 1
            If OddCount = 4 And EvenCount = 1 Then MixOk = 1
            If OddCount = 5 And EvenCount = 0 Then MixOk = 1
            If OddCount = 1 And EvenCount = 4 Then MixOk = 1
            Save1(1) = MixOk = 1
            If Save1(1) = True Then Skip_Total += 1
            FilterN(18) = x
            ' In a Smart List run outside auto-setting, the score is shown in a message box and
            ' SATM(18) is left unset.
            If AutoSetA = False Then
                If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total) : GoTo SLSkip18
                End If
            End If
            SATM(18) = CStr(Skip_Total) : ASAF = True
SLSkip18:
            'Save Result
            If Skip_Total >= CInt(SetAnswers.sAF18.Text) Then
                If Skip_Total <= CInt(SetAnswers.sAF18b.Text) Then
                    Next_File = True : frmSYDEDEX.lblMatch.Text = "Match" : ResultsSave += 1 : ResultsArray(ResultsSave) = sM(1) & " " & sM(2) & " " & sM(3) & " " & sM(4) & " " & sM(5) & " " & sM(6) : With frmSYDEDEX : .Ft += 1 : .lblFT.Text = .Ft : End With
                Else
                    Fnm += 1 : With frmSYDEDEX : .lblMatch.Text = "No Match" : .lblFNM.Text = Fnm : .lblDT.Text = Val(.lblDT.Text) - 1 : End With
                End If
            Else
                Fnm += 1 : With frmSYDEDEX : .lblMatch.Text = "No Match" : .lblFNM.Text = Fnm : .lblDT.Text = Val(.lblDT.Text) - 1 : End With
            End If

            ' The counters and flag are reset for every line, so each score covers that line
            ' alone.
            EvenCount = 0 : OddCount = 0 : MixOk = 0
            Skip_Total = 0
            Save1(1) = False
            SavePlace += 1
            With frmSYDEDEX.PBarMain
                .Maximum = FileLength
                .Minimum = 0
                .Value = a
            End With
            ' Every 60 lines the UI is pumped and the current numbers and remaining time are
            ' shown.
            If SavePlace >= 60 Then
                My.Application.DoEvents()
                With frmSYDEDEX
                    .lblB1.Text = sM(1)
                    .lblB2.Text = sM(2)
                    .lblB3.Text = sM(3)
                    .lblB4.Text = sM(4)
                    .lblB5.Text = sM(5)
                    .lblB6.Text = sM(6)
                End With
                SavePlace = 0
                frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
            End If
        End While
        End Using
        ' Kept lines go to the output file only outside Smart List and test runs, and each slot is
        ' cleared after it is written.
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked Then
            If frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
                frmSYDEDEX.lblMatch.Text = "(Please Wait...)" : frmSYDEDEX.Label5.Text = "Saving Results..."
                Dim sr As New System.IO.StreamWriter(Path & FilterFileSave, True) : Dim rs As Integer = ResultsSave : x = 1 : Do While x <= rs : sr.WriteLine(ResultsArray(x)) : With frmSYDEDEX.PBarMain : .Maximum = ResultsSave : .Minimum = 0 : .Value = x : End With : ResultsArray(x) = Nothing : My.Application.DoEvents() : x += 1 : Loop : sr.Close()
            End If
        End If
        ' The next stage is used only if some line was kept. Otherwise the next stage reads this
        ' stage's input again, so lblDT goes back to that input's line count.
        If Next_File = True Then FilterNumber += 1 Else frmSYDEDEX.lblDT.Text = FileLength

        frmSYDEDEX.lblMatch.Text = "(Please Wait...)" : frmSYDEDEX.Label5.Text = "Cleaning..." : Erase RL1 : Erase ResultsArray : My.Application.DoEvents()
        With frmSYDEDEX
            ' The form's start handler is called directly to continue the run after this stage.
            .lblFilterName.Text = "Finished..." : .Label5.Text = "Finished..." : .lblMatch.Text = "..." : .picWait.Visible = False : .CmdStartm_Click_1(Nothing, EventArgs.Empty)

        End With
    End Sub
End Class
End Namespace
