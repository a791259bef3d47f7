' Filters a file of six-number combinations by counting how many of each line's first five numbers
' fall in two fixed lists, and keeps the lines whose score lies within the range typed into
' SetAnswers. The constructor does all the work in one pass: it picks the input and output file
' names from FilterNumber and the form's check boxes, deletes stale output files, scores each
' line, then writes the kept lines. It shares state with the rest of the program through
' FilterNumber, Skip_Total, Save1, ResultsSave and the labels on frmSYDEDEX. lblDT carries the
' surviving line count from one filter step to the next.
Namespace Filters
Public Class Filter27

	Sub New()
		FilterFile = GetFilterFile.GetFilterFileName(FilterFile)
		' When both are checked, the chkBoxCA block below runs second, so its file name wins.
		If frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
			FilterFile = "Smart_List_Test.txt"
			FilterNumber = 1
		End If
		If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
			FilterFile = "lotto_filter30.txt"
			FilterNumber = 1
		End If
		TestModeiCount = 1
		TestModeiCount_T = 1
		Start_Total = 0
		SALoad = True

		My.Application.DoEvents()

		'Load Database If First Filter
		If FilterNumber <= 1 Then
			frmSYDEDEX.Label5.Text = "Loading Database..."
			My.Application.DoEvents()
			' FileLength is taken from CountTotal after DbCount runs on the input file. It sizes
			' the arrays below, so it must be at least the number of lines read.
			DbCount(FilterFile)
			FileLength = CInt(CountTotal)
			frmSYDEDEX.lblDT.Text = FileLength
		End If

		My.Application.DoEvents()

		'Change Database Name If Not First Filter
		If FilterNumber > 1 Then
			' A later step reads the previous step's output. For example, FilterNumber 3 reads
			' lotto_filter2.txt and writes lotto_filter3.txt.
			FilterFile = "lotto_filter" & FilterNumber - 1 & ".txt"
			'DT Has Already Been Set To Last Count
			FileLength = CInt(frmSYDEDEX.lblDT.Text)
		End If

		'Fix Problem Filter Count
		If FilterNumber < 1 Then
			FilterNumber = 1
		End If

		My.Application.DoEvents()

		'Reset Skip Total
		Next_File = False

		'Load Filter Save Name 
		FilterFileSave = "lotto_filter" & CStr(FilterNumber) & ".txt"

		FileDel = My.Application.Info.DirectoryPath + "/Database/Filters/" & FilterFileSave
		' Output is appended at the end, so an old file of the same name is removed first. This is
		' skipped for Smart List runs and in test mode.
		If Not frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
			If Test_Mode = False Then
				If System.IO.File.Exists(FileDel) = True Then
					System.IO.File.Delete(FileDel)
				End If
			End If
		End If

		'Delete Test Mode Filter ALL File
		If Test_Mode = True Then
			FileDel = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Filter27.txt"
			If System.IO.File.Exists(FileDel) = True Then
				System.IO.File.Delete(FileDel)
			End If
		End If

		'Delete Test Mode Filter Failed File
		If Test_Mode = True Then
			FileDel = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Failed/Filter27.txt"
			If System.IO.File.Exists(FileDel) = True Then
				System.IO.File.Delete(FileDel)
			End If
		End If

		'Delete Answers If Exist
		If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
			FileDel = My.Application.Info.DirectoryPath + "/Database/Answers/Filter27.txt"

			If System.IO.File.Exists(FileDel) = True Then
				System.IO.File.Delete(FileDel)

			End If
		End If

		'Set Filter Name 
		frmSYDEDEX.lblFilterName.Text = "(Least Common Numbers Filter)"

		frmSYDEDEX.Label5.Text = "Running Filter..."
		frmSYDEDEX.Label7.Text = "Calculating Combinations:"
		My.Application.DoEvents()



		' Both arrays are filled from index 1, so each holds FileLength entries.
		Dim Lotto_Number(FileLength) As String
		Dim Results(FileLength) As String
		Dim Row_1_Count As Integer = 0
		Dim Row_2_Count As Integer = 0
		My.Application.DoEvents()

		Dim iCount As Integer = 0


		If Test_Mode = True Then
			' In test mode the input is swapped here, after FileLength was already taken from the
			' earlier file.
			FilterFile = "Smart_List--(Test).txt"
		End If
		Using sr As New IO.StreamReader(My.Application.Info.DirectoryPath + "/Database/Filters/" & FilterFile)
			'This Do Loops Checks If All Numbers Are Read
			Do While sr.Peek >= 0

				'Add To Master Counter
				If Test_Mode = True Then
					' Each test-mode line advances both counters and runs both Last15 passes
					' before the line is read.
					TestModeiCount += 1
					TestModeiCount_T += 1
					'Update Last Totals
					Dim last_ As New Last15
					last_.Last15WithSingles()
					Dim last_s As New Last15SecondPass
					last_s.Last15WithSingles_Second_Pass()

				End If

				iCount += 1
				Lotto_Number(iCount) = sr.ReadLine

				Dim Ball_Temp(7) As String
				' Each line is fixed-width: two-character balls start every three characters at
				' columns 1, 4, 7, 10, 13 and 16, e.g. "04 11 13 34 41 60".
				Ball_Temp(6) = Mid(Lotto_Number(iCount), 16, 2)
				Ball_Temp(5) = Mid(Lotto_Number(iCount), 13, 2)
				Ball_Temp(4) = Mid(Lotto_Number(iCount), 10, 2)
				Ball_Temp(3) = Mid(Lotto_Number(iCount), 7, 2)
				Ball_Temp(2) = Mid(Lotto_Number(iCount), 4, 2)
				Ball_Temp(1) = Mid(Lotto_Number(iCount), 1, 2)

				Dim Row_X(7) As String

				Row_X(1) = Mid(Ball_Temp(1), 1, 1)
				Row_X(2) = Mid(Ball_Temp(2), 1, 1)
				Row_X(3) = Mid(Ball_Temp(3), 1, 1)
				Row_X(4) = Mid(Ball_Temp(4), 1, 1)
				Row_X(5) = Mid(Ball_Temp(5), 1, 1)
				Row_X(6) = Mid(Ball_Temp(6), 1, 1)

				Dim Row_Y(7) As String

				Row_Y(1) = Mid(Ball_Temp(1), 2, 1)
				Row_Y(2) = Mid(Ball_Temp(2), 2, 1)
				Row_Y(3) = Mid(Ball_Temp(3), 2, 1)
				Row_Y(4) = Mid(Ball_Temp(4), 2, 1)
				Row_Y(5) = Mid(Ball_Temp(5), 2, 1)
				Row_Y(6) = Mid(Ball_Temp(6), 2, 1)
				My.Application.DoEvents()


				'This Do Loops Counts 1st And 2nd Row
				x = 1
				' Only balls 1 to 5 are scored; ball 6 is never checked. For "04 11 13 34 41 60",
				' 4, 11 and 13 are in the first list and 34 and 41 in the second, giving
				' Row_1_Count 3 and Row_2_Count 2.
				Do
					Select Case Val(Ball_Temp(x))
						Case 4, 11, 13, 22, 26, 35, 38, 43, 44, 60
							Row_1_Count += 1
					End Select

					Select Case Val(Ball_Temp(x))
						Case 34, 41, 50, 51, 52, 53, 55, 58, 65
							Row_2_Count += 1
					End Select

					x += 1
				Loop While x <= 5

				' A line earns one point per condition met, so Skip_Total runs from 0 to 2. In the
				' example, 3 <= 3 and 2 <= 2 both hold, so the score is 2.
				Save1(1) = False
				If Row_1_Count <= 3 Then
					Save1(1) = True
				End If

				Save1(2) = False
				If Row_2_Count <= 2 Then
					Save1(2) = True
				End If

				x = 1
				Do
					If Save1(x) = True Then
						Skip_Total += 1
					End If
					x += 1
				Loop While x <= 2

				'Save Answers If Selected
				If frmSYDEDEX.chkBoxCA.CheckState = CheckState.Checked Then
					' One score line is appended per combination; the file was deleted at the
					' start when chkBoxCA is checked.
					Dim Save_Name As String = My.Application.Info.DirectoryPath + "/Database/Answers/Filter27.txt"
					Dim sw As New System.IO.StreamWriter(Save_Name, True)
					sw.Write(Skip_Total & " " & vbCrLf)
					sw.Close()
				End If

				FilterN(27) = x

				'Save Results For TestMode

				If Test_Mode = True Then
					x = 1
					Do
						If Save1(x) = False Then
							Dim Save_Name As String = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Failed/Filter27.txt"
							Dim sw As New System.IO.StreamWriter(Save_Name, True)
							sw.Write(Skip_Total & vbCrLf)
							sw.Close()
						End If
						x += 1
					Loop While x <= 2

					Dim Save_Name1 As String = My.Application.Info.DirectoryPath + "/Database/Previous/TestMode/Filter27.txt"
					Dim sw1 As New System.IO.StreamWriter(Save_Name1, True)
					sw1.Write(Skip_Total & "   " & Ball_Temp(1) & " " & Ball_Temp(2) & " " & Ball_Temp(3) & " " & Ball_Temp(4) & " " & Ball_Temp(5) & vbCrLf)
					sw1.Close()
					My.Application.DoEvents()
				End If

				'Loads Auto Answer Set
				If AutoSetA = False AndAlso frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked Then
					' With Smart List on and no auto answer set, each score is shown in a message
					' box. Otherwise it is stored in SATM(27) and flagged in ASAF.
					MsgBox(Skip_Total)
				Else
					SATM(27) = CStr(Skip_Total)
					ASAF = True
				End If

				' The bounds are inclusive and read with CInt. For example, bounds 2 and 2 keep
				' only lines that meet both conditions.
				If Skip_Total >= CInt(SetAnswers.sAF27.Text) _
				AndAlso Skip_Total <= CInt(SetAnswers.sAF27b.Text) Then
					'Matched
					Next_File = True
					frmSYDEDEX.lblMatch.Text = "Match"
					ResultsSave += 1
					'Save Results

					Results(ResultsSave) = Ball_Temp(1) & " " &
					Ball_Temp(2) & " " &
					Ball_Temp(3) & " " &
					Ball_Temp(4) & " " &
					Ball_Temp(5) & " " &
					Ball_Temp(6)

					'Add To Matched Total 
					frmSYDEDEX.Ft += 1
					frmSYDEDEX.lblFT.Text = frmSYDEDEX.Ft
				Else
					'Not Matched
					Fnm += 1
					frmSYDEDEX.lblMatch.Text = "No Match"
					frmSYDEDEX.lblFNM.Text = Fnm
					' lblDT drops by one per rejected line, so it ends as the count of kept lines.
					' The next step reads that count as its FileLength.
					frmSYDEDEX.lblDT.Text = Val(frmSYDEDEX.lblDT.Text) - 1
				End If

				'Reset Skips
				x = 1
				Do
					Save1(x) = False
					x += 1
				Loop While x <= 2

				'Reset Counters
				Skip_Total = 0
				Skip_Total_TM = 0
				Row_1_Count = 0
				Row_2_Count = 0

				'ProgressBar
				frmSYDEDEX.PBarMain.Maximum = FileLength
				frmSYDEDEX.PBarMain.Minimum = 0
				frmSYDEDEX.PBarMain.Value = iCount

				My.Application.DoEvents()

				'Reset Count
				SavePlace += 1


				' The ball labels and the time estimate refresh only every 60 lines, which keeps
				' the UI updates infrequent.
				If SavePlace >= 60 Then
					My.Application.DoEvents()
					frmSYDEDEX.lblB1.Text = Ball_Temp(1)
					frmSYDEDEX.lblB2.Text = Ball_Temp(2)
					frmSYDEDEX.lblB3.Text = Ball_Temp(3)
					frmSYDEDEX.lblB4.Text = Ball_Temp(4)
					frmSYDEDEX.lblB5.Text = Ball_Temp(5)
					frmSYDEDEX.lblB6.Text = Ball_Temp(6)
					SavePlace = 0
					frmSYDEDEX.lblRemaining_Time.Text = "Remaining Time: " & SecsHhmmss(Remain_Time)
				End If

			Loop
		End Using

		'Save Matched Combinations To File
		If Not frmSYDEDEX.chkBoxSL.CheckState = CheckState.Checked AndAlso Not frmSYDEDEX.chkBoxTM.CheckState = CheckState.Checked Then

			' Kept lines are written only when neither Smart List nor Test Mode is checked. They
			' are appended to Path plus the output name chosen earlier.
			frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
			frmSYDEDEX.Label5.Text = "Saving Results..."

			'Save Results
			Dim sw As New System.IO.StreamWriter(Path & FilterFileSave, True)
			Dim z As Integer = ResultsSave
			x = 1
			Do While x <= z
				sw.WriteLine(Results(x))

				'ProgressBar
				frmSYDEDEX.PBarMain.Maximum = ResultsSave
				frmSYDEDEX.PBarMain.Minimum = 0
				frmSYDEDEX.PBarMain.Value = x
				' Each entry is released once it has been written.
				Results(x) = Nothing
				My.Application.DoEvents()

				'ProgressBar
				frmSYDEDEX.PBarMain.Maximum = ResultsSave
				frmSYDEDEX.PBarMain.Minimum = 0
				frmSYDEDEX.PBarMain.Value = x
				x += 1
			Loop
			sw.Close()
		End If


		'Add To Filter Number If Matched
		If Next_File = True Then
			' The step number advances only if at least one line matched, so the next filter reads
			' this step's output.
			FilterNumber += 1
		Else
			' With no match the next step reads this step's input again, so lblDT, lowered for
			' each non-match, is put back to the input's line count.
			frmSYDEDEX.lblDT.Text = FileLength
		End If

		frmSYDEDEX.lblMatch.Text = "(Please Wait...)"
		frmSYDEDEX.Label5.Text = "Cleaning..."

		'Cleanup

		Lotto_Number = Nothing
		Results = Nothing
		My.Application.DoEvents()

		'Remove Graphic
		With frmSYDEDEX
			.lblFilterName.Text = "Finished..."
			.Label5.Text = "Finished..."
			.lblMatch.Text = "..."
			.picWait.Visible = False
			' The run ends by calling the form's start handler with no sender.
			.CmdStartm_Click_1(Nothing, EventArgs.Empty)
		End With
	End Sub

End Class
End Namespace
