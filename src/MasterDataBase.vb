''' <summary>
''' Builds a text file of every strictly ascending five-number combination within the per-position
''' minimum and maximum fields of frmSYDEDEX, adding a sixth number from Rand to each, and saves it
''' as Database/Filters/Smart_List.txt. Kept rows are gathered in one large in-memory array while
''' the form's labels and progress bar show each one. The old file is then deleted and the rows are
''' written out line by line. Path, FilterFile, FileDel and ResultsSave are shared variables that
''' this method sets. Each row is six space-separated numbers, with 1 to 9 zero-padded.
''' </summary>
Public Class MasterDataBase

    ''' <summary>
    ''' The whole build runs on the UI thread, and the form stays responsive only through the
    ''' Application.DoEvents calls below.
    ''' </summary>
    Sub CreateMasterDatabase()

        ' Path and FilterFile are set before the prompt, so they change even when the user
        ' declines.
        Path = My.Application.Info.DirectoryPath + "/" & "Database/Filters/"
        FilterFile = "Smart_List.txt"

        Dim A1, A2, A3, A4, A5, A6 As String
        Dim Counter As Integer
        Dim CounterMain As Long


        ' Button2 makes No the default button, so pressing Enter cancels the build.
        If MessageBox.Show("This can take up-to several hours to complete", _
     "The Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
              MessageBoxDefaultButton.Button2) = _
        Windows.Forms.DialogResult.Yes Then


            ' This is the progress bar bound, the product of the five maxima. For example,
            ' 5×10×20×30×40 gives 1,200,000. Kept rows are fewer, because loops start at the Min fields and
            ' must ascend.
            CounterMain = Val(frmSYDEDEX.txtFirstNumberMaxMD.Text) * _
            Val(frmSYDEDEX.txtSecondNumberMaxMD.Text) * _
            Val(frmSYDEDEX.txtThirdNumberMaxMD.Text) * _
            Val(frmSYDEDEX.txtForthNumberMaxMD.Text) * _
            Val(frmSYDEDEX.txtFifthNumberMaxMD.Text)


            frmSYDEDEX.Label5.Text = "Building Database..."
            frmSYDEDEX.lblFilterName.Text = "(Create Master Database)"
            frmSYDEDEX.Label7.Text = "Building Combinations:"
            frmSYDEDEX.picWait.Visible = True


            ' FileDel names the same file that Path and FilterFile form later; deleting it first
            ' matters because the writer below opens in append mode and would otherwise add rows
            ' after the old ones.
            FileDel = My.Application.Info.DirectoryPath + "/" & "Database/Filters/Smart_List.txt"

            If IO.File.Exists(FileDel) = True Then

                IO.File.Delete(FileDel)

            End If

            ' ResultsSave counts kept rows and also serves as their list index; it is raised
            ' before each store, so rows occupy indices 1 to ResultsSave.
            ResultsSave = 0
            ' Has slots 0 to 150,000,000; a store past that last index throws
            ' IndexOutOfRangeException.
            Dim list As String() = New String(150000000) {}

            Dim sw As IO.StreamWriter

            ' Val reads non-numeric text as 0, the bounds are inclusive, and a minimum above its
            ' maximum makes that loop run zero times.
            For N1L = Val(frmSYDEDEX.txtFirstNumberMinMD.Text) To Val(frmSYDEDEX.txtFirstNumberMaxMD.Text)

                ' The Min fields set the smallest number each position can hold.
                For N2L = Val(frmSYDEDEX.txtSecondNumberMinMD.Text) To Val(frmSYDEDEX.txtSecondNumberMaxMD.Text)

                    For N3L = Val(frmSYDEDEX.txtThirdNumberMinMD.Text) To Val(frmSYDEDEX.txtThirdNumberMaxMD.Text)

                        For N4L = Val(frmSYDEDEX.txtForthNumberMinMD.Text) To Val(frmSYDEDEX.txtForthNumberMaxMD.Text)

                            For N5L = Val(frmSYDEDEX.txtFifthNumberMinMD.Text) To Val(frmSYDEDEX.txtFifthNumberMaxMD.Text)

                                ' Keeps only strictly increasing tuples, so no number repeats
                                ' within a row; with every range set to 1..6, the loops visit 6^5
                                ' = 7,776 tuples but keep just six.
                                If Val(N1L) < Val(N2L) AndAlso
                                   Val(N2L) < Val(N3L) AndAlso
                                   Val(N3L) < Val(N4L) AndAlso
                                   Val(N4L) < Val(N5L) Then


                                    'Powerball Number

                                    A6 = CStr(Rand(1, Val(frmSYDEDEX.txtPoweBallMaxMD.Text)))

                                    ' CStr adds no padding, so 7 becomes "7" until the checks
                                    ' below run.
                                    A1 = CStr(N1L)
                                    A2 = CStr(N2L)
                                    A3 = CStr(N3L)
                                    A4 = CStr(N4L)
                                    A5 = CStr(N5L)

                                    ResultsSave += 1

                                    ' Pads values 1 to 9 to two characters, so 7 becomes "07"; 0
                                    ' and values of 10 and up keep their CStr form.
                                    If Val(A1) = 1 Then A1 = "01"
                                    If Val(A1) = 2 Then A1 = "02"
                                    If Val(A1) = 3 Then A1 = "03"
                                    If Val(A1) = 4 Then A1 = "04"
                                    If Val(A1) = 5 Then A1 = "05"
                                    If Val(A1) = 6 Then A1 = "06"
                                    If Val(A1) = 7 Then A1 = "07"
                                    If Val(A1) = 8 Then A1 = "08"
                                    If Val(A1) = 9 Then A1 = "09"

                                    If Val(A2) = 1 Then A2 = "01"
                                    If Val(A2) = 2 Then A2 = "02"
                                    If Val(A2) = 3 Then A2 = "03"
                                    If Val(A2) = 4 Then A2 = "04"
                                    If Val(A2) = 5 Then A2 = "05"
                                    If Val(A2) = 6 Then A2 = "06"
                                    If Val(A2) = 7 Then A2 = "07"
                                    If Val(A2) = 8 Then A2 = "08"
                                    If Val(A2) = 9 Then A2 = "09"

                                    If Val(A3) = 1 Then A3 = "01"
                                    If Val(A3) = 2 Then A3 = "02"
                                    If Val(A3) = 3 Then A3 = "03"
                                    If Val(A3) = 4 Then A3 = "04"
                                    If Val(A3) = 5 Then A3 = "05"
                                    If Val(A3) = 6 Then A3 = "06"
                                    If Val(A3) = 7 Then A3 = "07"
                                    If Val(A3) = 8 Then A3 = "08"
                                    If Val(A3) = 9 Then A3 = "09"

                                    If Val(A4) = 1 Then A4 = "01"
                                    If Val(A4) = 2 Then A4 = "02"
                                    If Val(A4) = 3 Then A4 = "03"
                                    If Val(A4) = 4 Then A4 = "04"
                                    If Val(A4) = 5 Then A4 = "05"
                                    If Val(A4) = 6 Then A4 = "06"
                                    If Val(A4) = 7 Then A4 = "07"
                                    If Val(A4) = 8 Then A4 = "08"
                                    If Val(A4) = 9 Then A4 = "09"

                                    If Val(A5) = 1 Then A5 = "01"
                                    If Val(A5) = 2 Then A5 = "02"
                                    If Val(A5) = 3 Then A5 = "03"
                                    If Val(A5) = 4 Then A5 = "04"
                                    If Val(A5) = 5 Then A5 = "05"
                                    If Val(A5) = 6 Then A5 = "06"
                                    If Val(A5) = 7 Then A5 = "07"
                                    If Val(A5) = 8 Then A5 = "08"
                                    If Val(A5) = 9 Then A5 = "09"

                                    If Val(A6) = 1 Then A6 = "01"
                                    If Val(A6) = 2 Then A6 = "02"
                                    If Val(A6) = 3 Then A6 = "03"
                                    If Val(A6) = 4 Then A6 = "04"
                                    If Val(A6) = 5 Then A6 = "05"
                                    If Val(A6) = 6 Then A6 = "06"
                                    If Val(A6) = 7 Then A6 = "07"
                                    If Val(A6) = 8 Then A6 = "08"
                                    If Val(A6) = 9 Then A6 = "09"

                                    ' Example row: "03 11 24 35 47 09", the same column layout
                                    ' that Last15WithSingles slices when every number has two
                                    ' digits.
                                    list(ResultsSave) = String.Format("{0} {1} {2} {3} {4} {5}", A1, A2, _
                                                           A3, A4, A5, A6)

                                    ' Updates the six labels and the progress bar for each kept
                                    ' row, measured against the product of maxima computed above.
                                    With frmSYDEDEX

                                        .lblB1.Text = A1
                                        .lblB2.Text = A2
                                        .lblB3.Text = A3
                                        .lblB4.Text = A4
                                        .lblB5.Text = A5
                                        .lblB6.Text = A6

                                        With frmSYDEDEX.PBarMain
                                            .Maximum = CounterMain
                                            .Minimum = 0
                                            .Value = ResultsSave
                                        End With
                                    End With


                                End If


                                ' Counter counts every visited tuple, kept or not, so DoEvents
                                ' runs once per 800 iterations even through stretches where
                                ' nothing is kept.
                                Counter += 1

                                If Counter >= 800 Then

                                    Application.DoEvents()
                                    Counter = 0
                                End If

                            Next

                        Next

                    Next

                Next

            Next

            frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
            frmSYDEDEX.Label5.Text = "Saving Database..."

            ' The True argument opens the file in append mode; since the file was deleted above,
            ' this creates it afresh.
            sw = New IO.StreamWriter(Path + FilterFile, True)

            ' Rows go out in build order, which is ascending by first number, then second and so
            ' on, because the loops nest in that order.
            For x = 1 To ResultsSave

                sw.WriteLine(list(x))

                With frmSYDEDEX.PBarMain
                    .Maximum = ResultsSave
                    .Minimum = 0
                    .Value = x
                End With

                ' Clearing each entry after it is written drops the array's reference to that
                ' string while saving goes on.
                list(x) = Nothing

                ' Here DoEvents runs once per row, not once per 800 iterations as in the build
                ' loop.
                Application.DoEvents()

            Next

            ' Close flushes the remaining buffered lines to the file.
            sw.Close()
            frmSYDEDEX.picWait.Visible = False
            frmSYDEDEX.Label5.Text = "Master Database Created Successfully..."

            ' Yes relaunches the application; No leaves it running as it is.
            If MsgBox("Restart To Load Updates?", _
                     MsgBoxStyle.Question + MsgBoxStyle.YesNo + _
                     MsgBoxStyle.DefaultButton2, "Restart") = _
                     MsgBoxResult.Yes Then

                Application.Restart()

            End If

        End If

    End Sub

End Class
