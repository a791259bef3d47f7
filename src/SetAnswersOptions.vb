' Lists the saved filter and answer files that exist on disk, then loads the one the user picks
' into a grid on another form. The constructor fills two combo boxes with the files it finds. Each
' view handler sets up the target grid's columns, shows that form and reads the file line by line.
' It slices each line at fixed character positions, adds one grid row per line and then styles the
' grid. The shared FilterFile value carries the chosen file name from the selection into the
' reader, and i and x are reused as counters that each handler resets before reading.
Imports System.IO

Public Class SetAnswersOptions
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        'clear filter number list
        cmbTMA.Items.Clear()

        ' Only Filter1 to Filter29 are checked, so a filter file with a higher number never
        ' appears in the list.
        For x = 1 To 29

            'read if file has any content
            If Len(Dir($"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter{x}.txt", FileAttribute.Normal)) > 0 Then
                FilterFile = $"Filter{x}"
                cmbTMA.Items.Add(FilterFile)
            End If

        Next x

        cmbVSA.Items.Clear() 'clear all from combo box

        ' SAP1 to SAP1000 are probed one by one, and missing numbers are skipped without leaving a
        ' gap in the list.
        For x = 1 To 1000

            If Len(Dir($"{My.Application.Info.DirectoryPath}/Database/Answers/SAP{x}.txt", FileAttribute.Normal)) > 0 Then
                cmbVSA.Items.Add($"SAP{x}")
            End If
        Next x

    End Sub


    Private Sub btnViewPreviousAnswers_Click(sender As Object, e As EventArgs) Handles btnViewPreviousAnswers.Click

        'Call from form window for result options
        'Make the results form visible
        With SetAnswersViewResults.dgvSAVR
            ' Old rows are cleared first, so pressing the button again rebuilds the grid instead
            ' of adding to it.
            .Rows.Clear()
            'font size config
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)

            'columns
            .ColumnCount = 9
            .Columns(0).Name = "Filter:"
            .Columns(1).Name = "Answer:"
            .Columns(2).Name = "WB1:"
            .Columns(3).Name = "WB2:"
            .Columns(4).Name = "WB3:"
            .Columns(5).Name = "WB4:"
            .Columns(6).Name = "WB5:"
            .Columns(7).Name = "MB:"
            .Columns(8).Name = "Draw Date:  |  Prize Amount:"
        End With


        'open results window
        SetAnswersViewResults.Visible = True

        'read 100 000 spaces!
        Dim filtlines(100000) As String
        Dim al(100000) As String 'answer
        Dim wb1(100000) As String 'wb1
        Dim wb2(100000) As String 'wb2
        Dim wb3(100000) As String 'wb3
        Dim wb4(100000) As String 'wb4
        Dim wb5(100000) As String 'wb5
        Dim mb(100000) As String 'mb
        Dim dppa(100000) As String 'dppa

        'inform wait
        SetAnswersViewResults.lblWait_SA.Visible = True
        ' Lets the wait label paint before the file read blocks the UI thread.
        Application.DoEvents()

        Using reader As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Answers/SAP.txt") 'open file
            i = 0
            x = 0
            Do While reader.Peek() >= 0 'Loop for reading file
                i += 1
                x += 1

                If x > 29 Then
                    x = 1
                End If


                filtlines(i) = reader.ReadLine 'Read line from file

                ' Fixed-width layout: characters 1 to 3, then two-character fields at 5, 8, 11,
                ' 14, 17 and 20 with one separator between them, and the rest from 23 taken as
                ' text.
                al(i) = Mid(filtlines(i), 1, 3)
                wb1(i) = Mid(filtlines(i), 5, 2)
                wb2(i) = Mid(filtlines(i), 8, 2)
                wb3(i) = Mid(filtlines(i), 11, 2)
                wb4(i) = Mid(filtlines(i), 14, 2)
                wb5(i) = Mid(filtlines(i), 17, 2)
                mb(i) = Mid(filtlines(i), 20, 2)
                dppa(i) = Mid(filtlines(i), 23, 300)

                'load data into dgv
                SetAnswersViewResults.dgvSAVR.Rows.Add(New String() {CStr(x), al(i), wb1(i), wb2(i), wb3(i), wb4(i), wb5(i), mb(i), dppa(i)})


            Loop
        End Using

        ' Styling is applied after loading, so it covers every row that was added.
        With SetAnswersViewResults.dgvSAVR
            .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
            .GridColor = Color.Black
            .BackgroundColor = Color.LightGray
            .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowsDefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With


        ' The wait label is hidden only after the last line has been added to the grid.
        SetAnswersViewResults.lblWait_SA.Visible = False

    End Sub

    Private Sub cmbTMA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTMA.SelectedIndexChanged

        'enable filter file name
        FilterFile = $"{cmbTMA.Text}.txt"

        'Call from form window for result options
        With TestModeAnswers.dgvTMA
            .Rows.Clear()
            'font size config
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)

            'columns
            .ColumnCount = 6
            .Columns(0).Name = "Answer:"
            .Columns(1).Name = "WB1:"
            .Columns(2).Name = "WB2:"
            .Columns(3).Name = "WB3:"
            .Columns(4).Name = "WB4:"
            .Columns(5).Name = "WB5:"
        End With


        'read 100 000 spaces!
        Dim filtlines(100000) As String
        Dim al(100000) As String 'answer
        Dim wb1(100000) As String 'wb1
        Dim wb2(100000) As String 'wb2
        Dim wb3(100000) As String 'wb3
        Dim wb4(100000) As String 'wb4
        Dim wb5(100000) As String 'wb5

        'open results window
        TestModeAnswers.Show()

        Application.DoEvents()

        Using reader As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Previous/TestMode/" & FilterFile) 'open file
            i = 0

            Do While reader.Peek() >= 0 'Loop for reading file
                i += 1

                filtlines(i) = reader.ReadLine 'Read line from file

                ' The score is written with three spaces after it, so the numbers start three
                ' characters after the first space, whether the score has one, two or three digits.
                al(i) = Trim(Mid(filtlines(i), 1, 3))
                ' Worked example: for "7   05 12 ..." the first space is at 2, so wbStart is 5;
                ' for "123   05 ..." it is at 4, so wbStart is 7.
                Dim wbStart As Integer = InStr(filtlines(i), " ") + 3
                wb1(i) = Mid(filtlines(i), wbStart, 2)
                wb2(i) = Mid(filtlines(i), wbStart + 3, 2)
                wb3(i) = Mid(filtlines(i), wbStart + 6, 2)
                wb4(i) = Mid(filtlines(i), wbStart + 9, 2)
                wb5(i) = Mid(filtlines(i), wbStart + 12, 2)


                'check number of integers whit returns 1 or 2
                If Val(al(i)) = 0 Then
                    al(i) = "000"
                End If

                ' The length-1 case is checked first, so "7" becomes "007" and the length-2 check
                ' below no longer applies to it; "42" becomes "042".
                If Len(al(i)) = 1 Then
                    al(i) = "00" & al(i)
                End If
                If Len(al(i)) = 2 Then
                    al(i) = "0" & al(i)
                End If

                'load data into dgv
                TestModeAnswers.dgvTMA.Rows.Add(al(i), wb1(i), wb2(i), wb3(i), wb4(i), wb5(i))


            Loop
        End Using

        With TestModeAnswers.dgvTMA
            .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
            .GridColor = Color.Black
            .BackgroundColor = Color.LightGray
            .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowsDefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With

    End Sub

    Private Sub SetAnswersOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnViewAllTMA_Click(sender As Object, e As EventArgs) Handles btnViewAllTMA.Click
        ' Only shows the form, and that form loads its own data.
        TestModeAnswersAll.Visible = True
    End Sub

    Private Sub cmbVSA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVSA.SelectedIndexChanged

        'enable filter file name
        FilterFile = $"{cmbVSA.Text}.txt"

        'Call from form window for result options
        With SetAnswersList.dgvSetAL
            .Rows.Clear()
            'font size config
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)

            'columns
            .ColumnCount = 6
            .Columns(0).Name = "Answer:"
            .Columns(1).Name = "WB1:"
            .Columns(2).Name = "WB2:"
            .Columns(3).Name = "WB3:"
            .Columns(4).Name = "WB4:"
            .Columns(5).Name = "WB5:"
        End With


        'read 100 000 spaces!
        Dim filtlines(100000) As String
        Dim al(100000) As String 'answer
        Dim wb1(100000) As String 'wb1
        Dim wb2(100000) As String 'wb2
        Dim wb3(100000) As String 'wb3
        Dim wb4(100000) As String 'wb4
        Dim wb5(100000) As String 'wb5

        'open results window
        SetAnswersList.Show()

        Application.DoEvents()

        Using reader As New StreamReader(My.Application.Info.DirectoryPath & "/Database/Answers/" & FilterFile) 'open file
            i = 0
            Do While reader.Peek() >= 0 'Loop for reading file
                i += 1


                filtlines(i) = reader.ReadLine 'Read line from file

                ' These lines use the fixed positions 1, 5, 8, 11, 14 and 17, with no space-based
                ' offset, so the score must take exactly three characters plus one separator.
                al(i) = Mid(filtlines(i), 1, 3)
                wb1(i) = Mid(filtlines(i), 5, 2)
                wb2(i) = Mid(filtlines(i), 8, 2)
                wb3(i) = Mid(filtlines(i), 11, 2)
                wb4(i) = Mid(filtlines(i), 14, 2)
                wb5(i) = Mid(filtlines(i), 17, 2)


                'check number of integers whit returns 1 or 2
                If Val(al(i)) = 0 Then
                    al(i) = "000"
                End If

                If Len(al(i)) = 1 Then
                    al(i) = "00" & al(i)
                End If
                If Len(al(i)) = 2 Then
                    al(i) = "0" & al(i)
                End If

                'load data into dgv
                SetAnswersList.dgvSetAL.Rows.Add(al(i), wb1(i), wb2(i), wb3(i), wb4(i), wb5(i))


            Loop
        End Using
        With SetAnswersList.dgvSetAL
            .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
            .GridColor = Color.Black
            .BackgroundColor = Color.LightGray
            .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowsDefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With

    End Sub

    Private Sub btnSAStats_Click(sender As Object, e As EventArgs) Handles btnSAStats.Click

        SetAnswersViewStats.Visible = True

    End Sub

    Private Sub btnSAOClose_Click(sender As Object, e As EventArgs) Handles btnSAOClose.Click


        ' Hides the form instead of closing it, so the same instance and its filled combo lists
        ' remain for the next time it is shown.
        Me.Visible = False


    End Sub

    Private Sub btnSetAnswersPer_Click(sender As Object, e As EventArgs) Handles btnSetAnswersPer.Click

        frmGetAveragesAnswers.Visible = True
    End Sub

    Private Sub btnAutoCA_Click(sender As Object, e As EventArgs) Handles btnAutoCA.Click

        ' A new calculator is created on each click, so no state carries over between runs.
        Dim calculator As New AutoCalculateAnswersCode

        calculator.AutoCalculateAnswers()
    End Sub
End Class
