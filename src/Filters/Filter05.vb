' Scores each line of a list of six two-digit numbers against pair sums taken from BothLastA, and
' keeps the lines whose score falls inside the range set on the SetAnswers form. All the work runs
' inside the constructor, so creating a Filter05 runs the filter once. The run picks its input
' file, builds one bucket of pair sums for each first value from BothLastA, then streams the input
' and scores each line with 35 checks through Filter5Answer and Save1. Filters are chained through
' files: this run reads lotto_filter{N-1}.txt and writes lotto_filter{N}.txt, and lblDT carries
' the count of surviving lines from one filter to the next. State is shared through variables such
' as FilterNumber, FileLength, Skip_Total and ResultsSave and through frmSYDEDEX controls, and the
' run ends by calling that form's CmdStartm_Click_1.
Imports System.IO

Namespace Filters
Public Class Filter05
    Sub New()
        ' GetFilterFileName supplies the default input, but the two check boxes and the
        ' FilterNumber rule below can each replace it.
        FilterFile = GetFilterFileName(FilterFile) 'NOTE: You can only read from one filter file at a time in each filter
        ' The Smart List and CA boxes each force a fixed input file and restart the chain at
        ' filter 1. CA is tested second, so it wins when both boxes are checked.
        If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
            FilterFile = "Smart_List_Test.txt" : FilterNumber = 1
        End If
        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            FilterFile = "lotto_filter30.txt" : FilterNumber = 1
        End If
        ' The test-mode counters restart at 1 on each run.
        TestModeiCount = 1 : TestModeiCount_T = 1 : Start_Total = 0 : SALoad = True
        My.Application.DoEvents()
        ' The first filter counts its input lines with DbCount and takes CountTotal as FileLength,
        ' which later sizes the Lines and Kept arrays.
        If FilterNumber <= 1 Then
            frmSYDEDEX.lblDT.Text = FileLength
            My.Application.DoEvents()
            DbCount(FilterFile)
            FileLength = CountTotal
            frmSYDEDEX.lblDT.Text = FileLength
        End If
        If FilterNumber > 1 Then
            ' For example, FilterNumber 3 reads lotto_filter2.txt, the previous filter's output.
            FilterFile = $"lotto_filter{FilterNumber - 1}.txt"
            ' Later filters reuse the count left in lblDT rather than counting again, and CInt
            ' throws if that label does not hold an integer.
            FileLength = CInt(frmSYDEDEX.lblDT.Text)
        End If

        ' A zero or negative FilterNumber has already taken the counting branch above. Raising it
        ' here makes the output name below lotto_filter1.txt.
        If FilterNumber < 1 Then FilterNumber = 1
        My.Application.DoEvents()

        ' Next_File becomes True only when some line is kept.
        Next_File = False 'NOTE: Don't Change This
        '******** Set in at each filter ********
        FilterFileSave = $"lotto_filter{FilterNumber}.txt"
        ' The output file of this filter is deleted before the run, except for Smart List runs and
        ' in Test_Mode.
        FileDel = $"{My.Application.Info.DirectoryPath}/Database/Filters/{FilterFileSave}"
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked AndAlso Not Test_Mode Then
            If File.Exists(FileDel) Then : File.Delete(FileDel) : End If
        End If

        '******** Set in at each filter ********
        If Test_Mode Then
            ' Both test-mode logs are appended to once per line further down, so each run clears
            ' them first.
            FileDel = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Filter5.txt"
            If File.Exists(FileDel) Then : File.Delete(FileDel) : End If
        End If

        If Test_Mode Then
            FileDel = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Failed/Filter5.txt"
            If File.Exists(FileDel) Then : File.Delete(FileDel) : End If
        End If

        If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
            ' The CA answer log gets one line per scored candidate, so a CA run starts it empty.
            FileDel = My.Application.Info.DirectoryPath + "/Database/Answers/Filter5.txt"
            If File.Exists(FileDel) Then : File.Delete(FileDel) : End If
        End If

        '******** Set in at each filter ********
        frmSYDEDEX.lblFilterName.Text = "(Sum or Difference)" 'NOTE: This is where you add the name of your filter
        '***************************************

        frmSYDEDEX.Label5.Text = "Calculating Previous Values..."
        frmSYDEDEX.Label7.Text = "Calculating Combinations:"
        ' There are thirty buckets, one for each first value from 1 to 30, and each has its own
        ' fill count: SDR holds value 1, DDR value 2, AC value 3, and so on up to ABC for 30.
        ' Filter5Answer holds one flag per check at indexes 1 to 35.
        Dim SDR(1000), DDR(1000), AC(10000), BC(10000), CC(10000), DDDR(10000) As Integer : Dim ED(10000), FC(10000), GC(10000), HC(10000), IC(10000), JC(10000) As Integer : Dim KC(10000), LC(10000), MC(10000) As Integer : Dim NC(10000), OC(10000), PC(10000), QC(10000), RC(10000), SC(10000), TC(10000) As Integer : Dim UC(10000), VC(10000), WC(10000), XC(10000), YC(10000), ZC(10000), AAC(10000), ABC(10000) As Integer : Dim Filter5Answer(35) As Integer : Dim SDRCount As Integer = 0 : Dim DDRCount As Integer = 0 : Dim ACount As Integer = 0 : Dim BCount As Integer = 0 : Dim CCount As Integer = 0 : Dim DDDRCount As Integer = 0 : Dim ECount As Integer = 0 : Dim FCount As Integer = 0 : Dim GCount As Integer = 0 : Dim HCount As Integer = 0 : Dim ICount As Integer = 0 : Dim JCount As Integer = 0 : Dim KCount As Integer = 0 : Dim LCount As Integer = 0 : Dim MCount As Integer = 0 : Dim NCount As Integer = 0 : Dim OCount As Integer = 0 : Dim PCount As Integer = 0 : Dim QCount As Integer = 0 : Dim RCount As Integer = 0 : Dim SCount As Integer = 0 : Dim TCount As Integer = 0 : Dim UCount As Integer = 0 : Dim VCount As Integer = 0 : Dim WCount As Integer = 0 : Dim XCount As Integer = 0 : Dim YCount As Integer = 0 : Dim ZCount As Integer = 0 : Dim AACount As Integer = 0 : Dim ABCount As Integer = 0 : Dim BSDRT(10000) As String : x = 0
        x = 1
Start1:
        ' BothLastA is read with a stride of five, at x = 1, 6, 11 … 1996, which gives 400 groups
        ' and reads up to index 1997. When a group's first value v is between 1 and 30, v plus the
        ' group's second value is appended to bucket v. For example, a group starting 07 12 adds
        ' 19 to ED. A first value outside 1 to 30 stores nothing.
        If Val(BothLastA(x)) = 1 Then y = x + 1 : SDRCount = SDRCount + 1 : SDR(SDRCount) = Val(BothLastA(x)) + Val(BothLastA(y)) ' 1st
        If Val(BothLastA(x)) = 2 Then y = x + 1 : DDRCount = DDRCount + 1 : DDR(DDRCount) = Val(BothLastA(x)) + Val(BothLastA(y)) ' 2nd
        If Val(BothLastA(x)) = 3 Then y = x + 1 : ACount = ACount + 1 : AC(ACount) = Val(BothLastA(x)) + Val(BothLastA(y)) '3rd
        If Val(BothLastA(x)) = 4 Then y = x + 1 : BCount = BCount + 1 : BC(BCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '4th
        If Val(BothLastA(x)) = 5 Then y = x + 1 : CCount = CCount + 1 : CC(CCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '5th
        If Val(BothLastA(x)) = 6 Then y = x + 1 : DDDRCount = DDDRCount + 1 : DDDR(DDDRCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '6th
        If Val(BothLastA(x)) = 7 Then y = x + 1 : ECount = ECount + 1 : ED(ECount) = Val(BothLastA(x)) + Val(BothLastA(y)) '7th
        If Val(BothLastA(x)) = 8 Then y = x + 1 : FCount = FCount + 1 : FC(FCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '8th
        If Val(BothLastA(x)) = 9 Then y = x + 1 : GCount = GCount + 1 : GC(GCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '9th
        If Val(BothLastA(x)) = 10 Then y = x + 1 : HCount = HCount + 1 : HC(HCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '10th
        If Val(BothLastA(x)) = 11 Then y = x + 1 : ICount = ICount + 1 : IC(ICount) = Val(BothLastA(x)) + Val(BothLastA(y)) '11th
        If Val(BothLastA(x)) = 12 Then y = x + 1 : JCount = JCount + 1 : JC(JCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '12th
        If Val(BothLastA(x)) = 13 Then y = x + 1 : KCount = KCount + 1 : KC(KCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '13th
        If Val(BothLastA(x)) = 14 Then y = x + 1 : LCount = LCount + 1 : LC(LCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '14th
        If Val(BothLastA(x)) = 15 Then y = x + 1 : MCount = MCount + 1 : MC(MCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '15th
        If Val(BothLastA(x)) = 16 Then y = x + 1 : NCount = NCount + 1 : NC(NCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '16th
        If Val(BothLastA(x)) = 17 Then y = x + 1 : OCount = OCount + 1 : OC(OCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '17th
        If Val(BothLastA(x)) = 18 Then y = x + 1 : PCount = PCount + 1 : PC(PCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '18th
        If Val(BothLastA(x)) = 19 Then y = x + 1 : QCount = QCount + 1 : QC(QCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '19th
        If Val(BothLastA(x)) = 20 Then y = x + 1 : RCount = RCount + 1 : RC(RCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '20th
        If Val(BothLastA(x)) = 21 Then y = x + 1 : SCount = SCount + 1 : SC(SCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '21st
        If Val(BothLastA(x)) = 22 Then y = x + 1 : TCount = TCount + 1 : TC(TCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '22nd
        If Val(BothLastA(x)) = 23 Then y = x + 1 : UCount = UCount + 1 : UC(UCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '23rd
        If Val(BothLastA(x)) = 24 Then y = x + 1 : VCount = VCount + 1 : VC(VCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '24th
        If Val(BothLastA(x)) = 25 Then y = x + 1 : WCount = WCount + 1 : WC(WCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '25th
        If Val(BothLastA(x)) = 26 Then y = x + 1 : XCount = XCount + 1 : XC(XCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '26th
        If Val(BothLastA(x)) = 27 Then y = x + 1 : YCount = YCount + 1 : YC(YCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '27th
        If Val(BothLastA(x)) = 28 Then y = x + 1 : ZCount = ZCount + 1 : ZC(ZCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '28th
        If Val(BothLastA(x)) = 29 Then y = x + 1 : AACount = AACount + 1 : AAC(AACount) = Val(BothLastA(x)) + Val(BothLastA(y)) '29th
        If Val(BothLastA(x)) = 30 Then y = x + 1 : ABCount = ABCount + 1 : ABC(ABCount) = Val(BothLastA(x)) + Val(BothLastA(y)) '30th

        My.Application.DoEvents()
SkipTo2_5:
        x = x + 5
        If x <= 2000 Then GoTo Start1
        ' The buckets are complete at this point and are not changed during the line loop.
        frmSYDEDEX.Label5.Text = "Running Filter..."
        My.Application.DoEvents()

        Dim RL10000_1(1701) As String
        ' Each line read and each line kept takes one slot of these arrays, so the input must have
        ' no more than FileLength lines.
        Dim Lines(FileLength) As String 'NOTE: This is the size for the database file that loaded into the readarray below to run against
        Dim Kept(FileLength) As String 'NOTE: This is the size for the database file that loaded into the readarray below to run against
        ' In Test_Mode the input is always the test smart list, whichever file was chosen and
        ' counted above.
        Dim aa As Integer = 0 : If Test_Mode Then FilterFile = "Smart_List--(Test).txt"
        Using DataFileRA As New StreamReader(My.Application.Info.DirectoryPath + "/Database/Filters/" + FilterFile)
            Do While DataFileRA.Peek >= 0
                ' In test mode, the counters advance and both Last15 passes run once for every
                ' input line.
                If Test_Mode Then : TestModeiCount += 1 : TestModeiCount_T += 1 : Dim l15 As New Last15 : l15.Last15WithSingles() : Dim l15SP As New Last15SecondPass : l15SP.Last15WithSingles_Second_Pass() : End If
                aa = aa + 1
                Lines(aa) = DataFileRA.ReadLine 'NOTE: The array is set above (Always search the array with a variable) and being searched here
                ' Each line is split into six two-character fields at columns 1, 4, 7, 10, 13 and
                ' 16, so "05 12 18 23 30 41" gives QRA(1) = "05" through QRA(6) = "41". Val turns
                ' an empty field into 0.
                Dim QRA(7) As String : QRA(6) = Mid(Lines(aa), 16, 2) : QRA(5) = Mid(Lines(aa), 13, 2) : QRA(4) = Mid(Lines(aa), 10, 2) : QRA(3) = Mid(Lines(aa), 7, 2) : QRA(2) = Mid(Lines(aa), 4, 2) : QRA(1) = Mid(Lines(aa), 1, 2)

                '******** Filter 1 ********
                x = 1
LL1:
                y = x + 1
                ' Check 1 compares the sum of the candidate's first two numbers with the sum of
                ' positions 1 and 2 in each of the first five groups (x = 1, 6, 11, 16, 21). Any
                ' equal sum sets Filter5Answer(1).
                If Math.Abs(Val(QRA(1)) + Val(QRA(2))) = Math.Abs(Val(BothLastA(x)) + Val(BothLastA(y))) Then Filter5Answer(1) = 1
SkipTo1:
                x = x + 5
                If x <= 25 Then GoTo LL1

                '******** Filter 2 ********
                If Val(QRA(2)) <> 10 Then
                    ' Check 2 is skipped when the second number is 10, which leaves its flag at 0.
                    ' Otherwise it compares numbers 2 and 3 with positions 2 and 3 of the same
                    ' five groups.
                    x = 2
LL2:
                    y = x + 1
                    If Val(QRA(2)) + Val(QRA(3)) = Val(BothLastA(x)) + Val(BothLastA(y)) Then Filter5Answer(2) = 1
SkipTo2_2:
                    x = x + 5
                    If x <= 25 Then GoTo LL2
                End If

                '******** Filter 3 ********
                x = 3
LL3:
                y = x + 1
                ' Check 3 does the same for numbers 3 and 4 against positions 3 and 4, with x = 3,
                ' 8, 13, 18, 23.
                If Val(QRA(3)) + Val(QRA(4)) = Val(BothLastA(x)) + Val(BothLastA(y)) Then Filter5Answer(3) = 1
                x = x + 5
                If x <= 25 Then GoTo LL3

                '******** Filter 4 ********
                x = 4
LL4:
                y = x + 1
                ' Check 4 pairs numbers 4 and 5 with positions 4 and 5. QRA(6) takes part in no
                ' check at all.
                If Val(QRA(4)) + Val(QRA(5)) = Val(BothLastA(x)) + Val(BothLastA(y)) Then Filter5Answer(4) = 1
SkipTo4_5:
                x = x + 5
                If x <= 25 Then GoTo LL4

                '******** Filter 5 ********
                Dim intSum As Integer = Math.Abs(Val(QRA(1)) + Val(QRA(2)))
                ' Check 5 flags a first-pair sum from 5 to 51 inclusive. Unlike every other check,
                ' a set flag is what earns the point further down.
                If intSum >= 5 AndAlso intSum <= 51 Then
                    Filter5Answer(5) = 1
                End If
                ' Only the first 50 slots of a bucket are searched, which are the earliest 50
                ' groups in BothLastA that start with that value. Later entries are never
                ' compared.
                Dim intEpeat As Integer = 50

                ' QRA(1) is at least 1 in every branch below, so intSum is at least 1 and
                ' the zero slots of a partly filled bucket never match.
                If Val(QRA(1)) = 1 Then
                    ' Checks 6 to 35 choose the bucket by the candidate's first number v and set
                    ' Filter5Answer(5 + v) when the first-pair sum appears there. For "03 07 …",
                    ' the sum 10 is looked for in AC, and a hit sets Filter5Answer(8). Only one
                    ' bucket is searched per line, so at most one of these thirty flags can be
                    ' set.
                    For x = 1 To intEpeat
                        If intSum = SDR(x) Then Filter5Answer(6) = 1
                    Next
                End If
                ' Bucket 2 is skipped when the sum is 8, so a line starting 02 06 never sets
                ' Filter5Answer(7).
                If intSum <> 8 Then
                    If Val(QRA(1)) = 2 Then
                        For x = 1 To intEpeat
                            If intSum = DDR(x) Then Filter5Answer(7) = 1
                        Next
                    End If
                End If
                If Val(QRA(1)) = 3 Then
                    For x = 1 To intEpeat
                        If intSum = AC(x) Then Filter5Answer(8) = 1
                    Next
                End If
                If Val(QRA(1)) = 4 Then
                    For x = 1 To intEpeat
                        If intSum = BC(x) Then Filter5Answer(9) = 1
                    Next
                End If
                If Val(QRA(1)) = 5 Then
                    For x = 1 To intEpeat
                        If intSum = CC(x) Then Filter5Answer(10) = 1
                    Next
                End If
                If Val(QRA(1)) = 6 Then
                    For x = 1 To intEpeat
                        If intSum = DDDR(x) Then Filter5Answer(11) = 1
                    Next
                End If
                If Val(QRA(1)) = 7 Then
                    For x = 1 To intEpeat
                        If intSum = ED(x) Then Filter5Answer(12) = 1
                    Next
                End If
                If Val(QRA(1)) = 8 Then
                    For x = 1 To intEpeat
                        If intSum = FC(x) Then Filter5Answer(13) = 1
                    Next
                End If
                If Val(QRA(1)) = 9 Then
                    For x = 1 To intEpeat
                        If intSum = GC(x) Then Filter5Answer(14) = 1
                    Next
                End If
                If Val(QRA(1)) = 10 Then
                    For x = 1 To intEpeat
                        If intSum = HC(x) Then Filter5Answer(15) = 1
                    Next
                End If
                If Val(QRA(1)) = 11 Then
                    For x = 1 To intEpeat
                        If intSum = IC(x) Then Filter5Answer(16) = 1
                    Next
                End If
                If Val(QRA(1)) = 12 Then
                    For x = 1 To intEpeat
                        If intSum = JC(x) Then Filter5Answer(17) = 1
                    Next
                End If
                If Val(QRA(1)) = 13 Then
                    For x = 1 To intEpeat
                        If intSum = KC(x) Then Filter5Answer(18) = 1
                    Next
                End If
                If Val(QRA(1)) = 14 Then
                    For x = 1 To intEpeat
                        If intSum = LC(x) Then Filter5Answer(19) = 1
                    Next
                End If
                If Val(QRA(1)) = 15 Then
                    For x = 1 To intEpeat
                        If intSum = MC(x) Then Filter5Answer(20) = 1
                    Next
                End If

                ' The same pattern continues: bucket v sets the flag at index 5 + v.
                If Val(QRA(1)) = 16 Then
                    For x = 1 To intEpeat
                        If intSum = NC(x) Then Filter5Answer(21) = 1
                    Next
                End If
                If Val(QRA(1)) = 17 Then
                    For x = 1 To intEpeat
                        If intSum = OC(x) Then Filter5Answer(22) = 1
                    Next
                End If
                If Val(QRA(1)) = 18 Then
                    For x = 1 To intEpeat
                        If intSum = PC(x) Then Filter5Answer(23) = 1
                    Next
                End If
                If Val(QRA(1)) = 19 Then
                    For x = 1 To intEpeat
                        If intSum = QC(x) Then Filter5Answer(24) = 1
                    Next
                End If
                If Val(QRA(1)) = 20 Then
                    For x = 1 To intEpeat
                        If intSum = RC(x) Then Filter5Answer(25) = 1
                    Next
                End If
                If Val(QRA(1)) = 21 Then
                    For x = 1 To intEpeat
                        If intSum = SC(x) Then Filter5Answer(26) = 1
                    Next
                End If
                If Val(QRA(1)) = 22 Then
                    For x = 1 To intEpeat
                        If intSum = TC(x) Then Filter5Answer(27) = 1
                    Next
                End If
                If Val(QRA(1)) = 23 Then
                    For x = 1 To intEpeat
                        If intSum = UC(x) Then Filter5Answer(28) = 1
                    Next
                End If
                If Val(QRA(1)) = 24 Then
                    For x = 1 To intEpeat
                        If intSum = VC(x) Then Filter5Answer(29) = 1
                    Next
                End If
                If Val(QRA(1)) = 25 Then
                    For x = 1 To intEpeat
                        If intSum = WC(x) Then Filter5Answer(30) = 1
                    Next
                End If
                If Val(QRA(1)) = 26 Then
                    For x = 1 To intEpeat
                        If intSum = XC(x) Then Filter5Answer(31) = 1
                    Next
                End If
                If Val(QRA(1)) = 27 Then
                    For x = 1 To intEpeat
                        If intSum = YC(x) Then Filter5Answer(32) = 1
                    Next
                End If
                If Val(QRA(1)) = 28 Then
                    For x = 1 To intEpeat
                        If intSum = ZC(x) Then Filter5Answer(33) = 1
                    Next
                End If
                If Val(QRA(1)) = 29 Then
                    For x = 1 To intEpeat
                        If intSum = AAC(x) Then Filter5Answer(34) = 1
                    Next
                End If
                ' ABC is the last bucket. A first number of 0 or above 30 sets none of checks 6 to
                ' 35.
                If Val(QRA(1)) = 30 Then
                    For x = 1 To intEpeat
                        If intSum = ABC(x) Then Filter5Answer(35) = 1
                    Next
                End If

                ' The second = is a comparison, so Save1(i) is True when check i did not fire, and
                ' a miss earns a point. Check 5 is reversed and earns its point when the sum is in
                ' range. A line that matches nothing and has a sum in range therefore scores 35.
                Save1(1) = Filter5Answer(1) = 0
                Save1(2) = Filter5Answer(2) = 0
                Save1(3) = Filter5Answer(3) = 0
                Save1(4) = Filter5Answer(4) = 0
                Save1(5) = Filter5Answer(5) = 1
                Save1(6) = Filter5Answer(6) = 0
                Save1(7) = Filter5Answer(7) = 0
                Save1(8) = Filter5Answer(8) = 0
                Save1(9) = Filter5Answer(9) = 0
                Save1(10) = Filter5Answer(10) = 0
                Save1(11) = Filter5Answer(11) = 0
                Save1(12) = Filter5Answer(12) = 0
                Save1(13) = Filter5Answer(13) = 0
                Save1(14) = Filter5Answer(14) = 0
                Save1(15) = Filter5Answer(15) = 0
                Save1(16) = Filter5Answer(16) = 0
                Save1(17) = Filter5Answer(17) = 0
                Save1(18) = Filter5Answer(18) = 0
                Save1(19) = Filter5Answer(19) = 0
                Save1(20) = Filter5Answer(20) = 0
                Save1(21) = Filter5Answer(21) = 0
                Save1(22) = Filter5Answer(22) = 0
                Save1(23) = Filter5Answer(23) = 0
                Save1(24) = Filter5Answer(24) = 0
                Save1(25) = Filter5Answer(25) = 0
                Save1(26) = Filter5Answer(26) = 0
                Save1(27) = Filter5Answer(27) = 0
                Save1(28) = Filter5Answer(28) = 0
                Save1(29) = Filter5Answer(29) = 0
                Save1(30) = Filter5Answer(30) = 0
                Save1(31) = Filter5Answer(31) = 0
                Save1(32) = Filter5Answer(32) = 0
                Save1(33) = Filter5Answer(33) = 0
                Save1(34) = Filter5Answer(34) = 0
                Save1(35) = Filter5Answer(35) = 0

                '******** Change the highest number to be checked below ********
                '******** Skip Total ********
                For x = 1 To 35
                    ' Skip_Total counts the True entries. Starting from zero, a line scores
                    ' between 29 and 35, because at most one of the thirty bucket checks can fail.
                    If Save1(x) Then Skip_Total = Skip_Total + 1
                Next

                If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
                    ' For a CA run, each line's score is appended to the answer file as its own
                    ' line, and the writer is opened and closed every time.
                    Dim TR4 = "" : Dim FiltersFTM As StreamWriter : TR4 = My.Application.Info.DirectoryPath + "/Database/Answers/Filter5.txt"
                    FiltersFTM = New StreamWriter(TR4, True)
                    FiltersFTM.Write(Skip_Total & " " & vbNewLine)
                    FiltersFTM.Close()
                End If

                ' The For loop above leaves x at 36, so FilterN(5) receives 36.
                FilterN(5) = x '            ' Filters array
                If Test_Mode Then
                    For x = 1 To 35
                        ' The failed log gets one line for each check that did not score, so a
                        ' line with three failed checks is logged three times.
                        If Not Save1(x) Then
                            Dim TR4Failed = "" : Dim FiltersFTMFailed As StreamWriter : TR4Failed = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Failed/Filter5.txt"
                            FiltersFTMFailed = New StreamWriter(TR4Failed, True)
                            FiltersFTMFailed.Write(Skip_Total & " " & QRA(1) & " " & QRA(2) & " " & QRA(3) & " " & QRA(4) & " " & QRA(5) & " " & vbNewLine)
                            FiltersFTMFailed.Close()
                        End If
                    Next

                    ' The summary log gets exactly one line per candidate, holding its score and
                    ' first five numbers.
                    Dim TR4 = "" : Dim FiltersFTM As StreamWriter : TR4 = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Filter5.txt"
                    FiltersFTM = New StreamWriter(TR4, True)
                    FiltersFTM.Write(Skip_Total & "   " & QRA(1) & " " & QRA(2) & " " & QRA(3) & " " & QRA(4) & " " & QRA(5) & " " & vbNewLine)
                    FiltersFTM.Close()
                    My.Application.DoEvents()
                End If

                ' In a Smart List run without AutoSetA, each score is shown in a message box that
                ' waits for the user. Otherwise the score goes to SATM(5) and ASAF is set True.
                If Not AutoSetA AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
                    MsgBox(Skip_Total)
                Else : SATM(5) = Skip_Total : ASAF = True
                End If

                ' A line is kept when its score lies inside the inclusive range typed into sAF5
                ' and sAF5b, and CInt throws unless both boxes hold integers. For example, a range
                ' of 34 to 35 keeps only lines with at most one failed check.
                If Skip_Total >= CInt(SetAnswers.sAF5.Text) AndAlso Skip_Total <= CInt(SetAnswers.sAF5b.Text) Then '<-- <-- Change here too
                    Next_File = True
                    frmSYDEDEX.lblMatch.Text = "Match" : ResultsSave = ResultsSave + 1
                    ' Kept joins the six fields with single spaces, so two-character fields keep
                    ' the column layout this filter reads at columns 1, 4, 7, 10, 13 and 16. A
                    ' rejected line instead decrements lblDT, which leaves the survivor count
                    ' there for the next filter.
                    Kept(ResultsSave) = $"{QRA(1)} {QRA(2)} {QRA(3)} {QRA(4)} {QRA(5)} {QRA(6)}"
                    frmSYDEDEX.Ft = frmSYDEDEX.Ft + 1 : frmSYDEDEX.lblFT.Text = frmSYDEDEX.Ft
                Else : Fnm = Fnm + 1 : With frmSYDEDEX : .lblMatch.Text = "No Match" : .lblFNM.Text = Fnm : .lblDT.Text = Val(.lblDT.Text) - 1 : End With
                End If

                ' Flags and the score are cleared for every line so nothing carries over to the
                ' next candidate.
                For x = 1 To 35 : Save1(x) = False : Next
                For x = 1 To 35 : Filter5Answer(x) = 0 : Next
                Skip_Total = 0 : Skip_Total_TM = 0
                SavePlace = SavePlace + 1
                ' The progress bar shows the lines read out of FileLength, and the B labels show
                ' the current candidate.
                With frmSYDEDEX.PBarMain : .Maximum = FileLength : .Minimum = 0 : .Value = aa : End With
                My.Application.DoEvents()
                With frmSYDEDEX : .lblB1.Text = QRA(1) : .lblB2.Text = QRA(2) : .lblB3.Text = QRA(3) : .lblB4.Text = QRA(4) : .lblB5.Text = QRA(5) : .lblB6.Text = QRA(6) : End With
                SavePlace = 0
                ' Remain_Time is formatted by SecsHhmmss here and is not changed in this file.
                frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " + (SecsHhmmss(Remain_Time))
            Loop
        End Using

        '------------------------ SHOULD NOT NEED TO CHANGE ANYTHING DOWN BELOW ------------------------
        If frmSYDEDEX.chkBoxSL.CheckState <> CheckState.Checked AndAlso frmSYDEDEX.chkBoxTM.CheckState <> CheckState.Checked Then
            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Saving Results..."
            ' Kept lines are written only when neither the Smart List box nor chkBoxTM is checked.
            ' The writer appends to Path plus lotto_filter{N}.txt, so any text already in that
            ' file stays ahead of them, and each slot is cleared once it is written.
            Dim SR As StreamWriter = New StreamWriter(Path + FilterFileSave, True)
            For x = 1 To ResultsSave
                SR.WriteLine(Kept(x))
                With frmSYDEDEX.PBarMain : .Maximum = ResultsSave : .Minimum = 0 : .Value = x : End With
                Kept(x) = Nothing
                My.Application.DoEvents()
            Next
            SR.Close()
        End If
        ' Only a run that kept at least one line moves the next filter on to this run's output.
        ' Otherwise the next filter reads this run's input, and lblDT is put back to its count.
        If Next_File = True Then FilterNumber = FilterNumber + 1 Else frmSYDEDEX.lblDT.Text = FileLength
        '------------------------ DON'T CHANGE ANYTHING UP ABOVE HERE ------------------------

        frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
        frmSYDEDEX.Label5.Text = "Cleaning..."
        ' Dropping the array references lets their memory be reclaimed before another filter runs.
        Lines = Nothing : Kept = Nothing : AC = Nothing : BC = Nothing : CC = Nothing : DDDR = Nothing : ED = Nothing : FC = Nothing : GC = Nothing : HC = Nothing : IC = Nothing : JC = Nothing : KC = Nothing : LC = Nothing : MC = Nothing : NC = Nothing : OC = Nothing : PC = Nothing : QC = Nothing : RC = Nothing : SC = Nothing : TC = Nothing : UC = Nothing : VC = Nothing : WC = Nothing : XC = Nothing : YC = Nothing : ZC = Nothing : AAC = Nothing : ABC = Nothing
        My.Application.DoEvents()
        ' CmdStartm_Click_1 is invoked directly with no sender as the last step of the run.
        ' FileClose with no arguments then closes every file opened with FileOpen.
        With frmSYDEDEX : .lblFilterName.Text = "Finished..." : .Label5.Text = "Finished..." : .lblMatch.Text = "..." : .picWait.Visible = False : .CmdStartm_Click_1(Nothing, EventArgs.Empty)
        End With : My.Application.DoEvents() : FileClose()
    End Sub
End Class
End Namespace
