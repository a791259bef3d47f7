' Sorts twenty-nine stc arrays and twenty-nine y arrays in place, then appends the stc arrays to
' Database/Previous/Array.txt under the application folder. The arrays are declared outside this
' class, so any other code reading them sees them in sorted order after this call. The sorts run
' under On Error Resume Next, so an array that cannot be sorted is skipped and the rest are still
' sorted.
Imports System.IO

Public Class ArraySetAnswers
    Public Sub ArraySortSetAnswers()
        On Error Resume Next
        Array.Sort(stc1)
        Array.Sort(stc2)
        Array.Sort(stc3)
        Array.Sort(stc4)
        Array.Sort(stc5)
        Array.Sort(stc6)
        Array.Sort(stc7)
        Array.Sort(stc8)
        Array.Sort(stc9)
        Array.Sort(stc10)
        Array.Sort(stc11)
        Array.Sort(stc12)
        Array.Sort(stc13)
        Array.Sort(stc14)
        Array.Sort(stc15)
        Array.Sort(stc16)
        Array.Sort(stc17)
        Array.Sort(stc18)
        Array.Sort(stc19)
        Array.Sort(stc20)
        Array.Sort(stc21)
        Array.Sort(stc22)
        Array.Sort(stc23)
        Array.Sort(stc24)
        Array.Sort(stc25)
        Array.Sort(stc26)
        Array.Sort(stc27)
        Array.Sort(stc28)
        Array.Sort(stc29)
        Array.Sort(y1)
        Array.Sort(y2)
        Array.Sort(y3)
        Array.Sort(y4)
        Array.Sort(y5)
        Array.Sort(y6)
        Array.Sort(y7)
        Array.Sort(y8)
        Array.Sort(y9)
        Array.Sort(y10)
        Array.Sort(y11)
        Array.Sort(y12)
        Array.Sort(y13)
        Array.Sort(y14)
        Array.Sort(y15)
        Array.Sort(y16)
        Array.Sort(y17)
        Array.Sort(y18)
        Array.Sort(y19)
        Array.Sort(y20)
        Array.Sort(y21)
        Array.Sort(y22)
        Array.Sort(y23)
        Array.Sort(y24)
        Array.Sort(y25)
        Array.Sort(y26)
        Array.Sort(y27)
        Array.Sort(y28)
        Array.Sort(y29)
        ' The saving below is not skipped: a folder or file that cannot be written raises to the
        ' caller.
        On Error GoTo 0
        'Save New Results.
        Dim newText As String = My.Application.Info.DirectoryPath & "/Database/Previous/Array.txt"
        ' The writer opens in append mode, so each call adds another twenty groups after those of
        ' earlier runs instead of replacing the file.
        Dim SW As New StreamWriter(newText, True)
        ' Writes indexes 1 to 20 of stc1 to stc29, one value per line, with a blank line between
        ' index groups. The y arrays are sorted but never written.
        For x = 1 To 20
            ' Index 0 of each array is sorted but never written, and each stc array needs at least
            ' 21 elements or this line raises. Each value is followed by a space before its line
            ' break. Because the sorts ran first, group x holds the element at sorted position x
            ' of each array, not values that were stored together.
            SW.Write(stc1(x) & " " & vbNewLine & stc2(x) & " " & vbNewLine & stc3(x) & " " & vbNewLine & stc4(x) & " " & vbNewLine & stc5(x) & " " & vbNewLine & stc6(x) & " " & vbNewLine & stc7(x) & " " & vbNewLine & stc8(x) & " " & vbNewLine & stc9(x) & " " & vbNewLine & stc10(x) & " " & vbNewLine & stc11(x) & " " & vbNewLine & stc12(x) & " " & vbNewLine & stc13(x) & " " & vbNewLine & stc14(x) & " " & vbNewLine & stc15(x) & " " & vbNewLine & stc16(x) & " " & vbNewLine & stc17(x) & " " & vbNewLine & stc18(x) & " " & vbNewLine & stc19(x) & " " & vbNewLine & stc20(x) & " " & vbNewLine & stc21(x) & " " & vbNewLine & stc22(x) & " " & vbNewLine & stc23(x) & " " & vbNewLine & stc24(x) & " " & vbNewLine & stc25(x) & " " & vbNewLine & stc26(x) & " " & vbNewLine & stc27(x) & " " & vbNewLine & stc28(x) & " " & vbNewLine & stc29(x) & " " & vbNewLine & vbNewLine)
        Next x
        SW.Close()
    End Sub
End Class
