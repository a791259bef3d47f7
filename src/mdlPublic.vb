''' <summary>
''' Holds the program's shared state as public module fields, so forms and modules exchange arrays,
''' counters, flags and file names through them instead of through parameters. Values persist for
''' the whole run, so the order in which routines set and read them matters; GetFilterFileName, for
''' instance, sets Test_Mode and FilterNumber for later stages. Each array number is an upper bound:
''' (100000) gives 100001 slots, indexes 0 to 100000.
''' </summary>
Module mdlPublic
    ''' <summary>
    ''' The BothLast, FirstLast and SecondLast arrays, nine in all, share bound 500000, so an index
    ''' valid in one is valid in all.
    ''' </summary>
    Public BothLast_PBA(500000) As String
    Public BothLast_PBA_Top(500000) As String
    Public BothLastA(500000) As String
    Public BothLastA_Top(500000) As String
    Public Calculate_LessThan50 As Integer = 0
    Public Calculate_Over20 As Integer = 0
    Public Calculate_Over25 As Integer = 0
    Public ChkAllBoxState As Integer = 0
    ''' <summary>
    ''' These hold 366 strings each, the same bound as the Hot_Numbers, Hot_Cold_Neutral,
    ''' CPB_Numbers and HPB_Numbers arrays.
    ''' </summary>
    Public Cold_Numbers_All(365) As String
    Public Cold_Numbers1(365) As String
    Public Cold_Numbers2(365) As String
    Public Cold_Numbers3(365) As String
    Public Cold_Numbers4(365) As String
    Public Cold_Numbers5(365) As String
    ''' <summary>
    ''' GetFilterFileName ReDims these five to bound 100000 when a run leaves test mode, which
    ''' discards their contents; a size change here must be matched there.
    ''' </summary>
    Public fpo(100000) As String
    Public spo(100000) As String
    Public tpo(100000) As String
    Public frpo(100000) As String
    Public fipo(100000) As String
    ''' <summary>
    ''' Declared Long, so these totals may exceed the Integer maximum of 2,147,483,647.
    ''' </summary>
    Public CountTotal As Long = 0
    Public CountTotalPrevious As Long = 0
    Public CountTotalStats As Long = 0
    Public CPB_Numbers(365) As String
    Public Database_Updated As Boolean = False
    Public DatabaseTotalTxt As String
    ''' <summary>
    ''' Fields with no initializer start at 0 for Integers and at Nothing for Strings.
    ''' </summary>
    Public End_Total As Integer
    Public Start_Total As Integer
    Public Calculate_Total As Integer
    Public FileDel As String
    Public FileLength As Integer = 0
    Public FileLengthP As Integer = 0
    Public FileLengthStats As Integer = 0
    Public FileNumber As Integer
    ''' <summary>
    ''' FilterFile starts as "1", not a file name, while FilterFilePrevious starts as the file named
    ''' by PBCompareFile.
    ''' </summary>
    Public FilterFile As String = "1"
    Public FilterFilePrevious As String = "MM_Drawings_Compare.txt"
    Public FilterFileSave As String
    ''' <summary>
    ''' GetFilterFileName sets this to 1 in test mode; on a resume it sets it to the number after
    ''' the resume name's twelfth character plus one, so lotto_filter7 gives Val("7") + 1 = 8, and a
    ''' name with no number there gives 1.
    ''' </summary>
    Public FilterNumber As Integer = 0
    Public FilterRunNumber As String
    ''' <summary>
    ''' Built once from the application folder when the module initialises; CKF names the same file
    ''' as PBCompareFile, inside the Database folder.
    ''' </summary>
    Public CKF As String = My.Application.Info.DirectoryPath & "/Database/" & "MM_Drawings_Compare.txt"
    Public CKFT As String = My.Application.Info.DirectoryPath & "/Database/" & "MM_Drawings_Compare_Top.txt"
    Public FirstLast_PBA(500000) As String
    Public FirstLastA(500000) As String
    Public FirstLastA_Top(500000) As String
    ''' <summary>
    ''' FirstNumberTotal to FifthNumberTotal hold 172 Integers each, all zero at start; the
    ''' ProbAverageValueFinal arrays share this bound.
    ''' </summary>
    Public FirstNumberTotal(171) As Integer
    Public SecondNumberTotal(171) As Integer
    Public ThirdNumberTotal(171) As Integer
    Public ForthNumberTotal(171) As Integer
    Public FifthNumberTotal(171) As Integer
    Public Fnm As Integer
    Public Hot_Cold_Neutral1(365) As String
    Public Hot_Cold_Neutral2(365) As String
    Public Hot_Cold_Neutral3(365) As String
    Public Hot_Cold_Neutral4(365) As String
    Public Hot_Cold_Neutral5(365) As String
    Public Hot_Numbers_All(365) As String
    Public Hot_Numbers1(365) As String
    Public Hot_Numbers2(365) As String
    Public Hot_Numbers3(365) As String
    Public Hot_Numbers4(365) As String
    Public Hot_Numbers5(365) As String
    Public Hot_NumbersPP As Integer = 0
    Public HotColdA(40) As String
    Public HPB_Numbers(365) As String
    Public i_PreviousBT As Integer
    Public i_PreviousT As Integer
    Public iTab As Integer = 0
    Public LineCount_TestMode As Long = 0
    Public MissingDB As Integer
    Public Next_File As Boolean = False
    Public NextFilterRun As Boolean = False
    ''' <summary>
    ''' FilterN and SATM both have bound 30, giving 31 entries each.
    ''' </summary>
    Public FilterN(30) As Integer
    ''' <summary>
    ''' The NumberPrec and pBAverage arrays share bound 71, giving 72 entries each.
    ''' </summary>
    Public NumberPrec1(71) As Integer
    Public NumberPrec2(71) As Integer
    Public NumberPrec3(71) As Integer
    Public NumberPrec4(71) As Integer
    Public NumberPrec5(71) As Integer
    ''' <summary>
    ''' Each Pair array holds 11,000,001 strings; these, PB_DgV, the WB_DgV arrays and the Win_Total
    ''' arrays are the largest fields, all created when the module is first used, so their bound
    ''' drives memory use.
    ''' </summary>
    Public PairFirstTwo(11000000) As String
    Public PairFirstTwoCount(11000000) As String
    Public PairForthTwo(11000000) As String
    Public PairForthTwoCount(11000000) As String
    Public PairSecondTwo(11000000) As String
    Public PairSecondTwoCount(11000000) As String
    Public PairThirdTwo(11000000) As String
    Public PairThirdTwoCount(11000000) As String
    ''' <summary>
    ''' Path ends in a slash, so a file name can be appended directly to reach the Filters folder;
    ''' PathTest is its parent Database folder.
    ''' </summary>
    Public Path As String = $"{My.Application.Info.DirectoryPath}/Database/Filters/"
    Public PathTest As String = $"{My.Application.Info.DirectoryPath}/Database/"
    Public PB_DgV(11000000) As String
    Public pBAverageActual1(71) As String
    Public pBAverageActual2(71) As String
    Public pBAverageActual3(71) As String
    Public pBAverageActual5(71) As String
    Public pBAverageEach1(71) As String
    Public pBAverageEach2(71) As String
    Public pBAverageEach3(71) As String
    Public pBAverageEach4(71) As String
    Public pBAverageEach5(71) As String
    Public PBCompareFile As String = "MM_Drawings_Compare.txt"
    Public PBCompareFile1 As String = "MM_Drawings_Compare1.txt"
    Public PBCompareFile2 As String = "MM_Drawings_Compare2.txt"
    Public PBCompareFile3 As String = "MM_Drawings_Compare3.txt"
    Public PBCompareFile4 As String = "MM_Drawings_Compare4.txt"
    Public PBCompareFile5 As String = "MM_Drawings_Compare5.txt"
    Public PBFS_hr As Integer
    Public PBFS_min As Integer
    Public PBFS_sec As Integer
    Public PBFS_day As Integer
    Public pBResultsDGTotal As Integer = 0
    Public pBResultsDGTotal_First10(1001) As String
    Public PoDraw1 As String
    Public ProbAverage1X(100) As String
    Public ProbAverage2X(100) As String
    Public ProbAverage3X(100) As String
    Public ProbAverage4X(100) As String
    Public ProbAverage5X(100) As String
    Public ProbAverageValueFinal(171) As String
    Public ProbAverageValueFinal2(171) As String
    Public ProbAverageValueFinal3(171) As String
    Public ProbAverageValueFinal4(171) As String
    Public ProbAverageValueFinal5(171) As String
    Public Remain_Time As Integer = 0
    Public ResultsSave As Integer = 0
    ''' <summary>
    ''' Save1 holds 1001 flags, all False until set.
    ''' </summary>
    Public Save1(1000) As Boolean
    Public SavePlace As Integer = 0
    Public SecondLast_PBA(500000) As String
    Public SecondLastA(500000) As String
    Public SecondLastA_Top(500000) As String
    Public Skip_Total As Integer = 0
    Public Skip_Total_TM As Integer = 0
    Public Start_Total_FNM As Integer = 0
    Public Start_Total_FT As Integer = 0
    Public TabStats_Updated As Boolean = False
    ''' <summary>
    ''' GetFilterFileName sets this True only when the TM box is checked and False for other
    ''' selections or a resume; switching it off there also empties fpo through fipo and reruns both
    ''' Last15 passes.
    ''' </summary>
    Public Test_Mode As Boolean = False
    Public TestModeAF(500) As Integer
    Public TestModeiCount As Integer = 0
    Public TestModeiCount_T As Integer = 0
    Public WB1_DgV(11000000) As String
    Public WB2_DgV(11000000) As String
    Public WB3_DgV(11000000) As String
    Public WB4_DgV(11000000) As String
    Public WB5_DgV(11000000) As String
    Public Win_Total_DG(11000000) As Integer
    Public Win_Total_PowerP_DG(11000000) As Integer
    Public WODraw1 As String
    Public WODraw2 As String
    Public WODraw3 As String
    Public WODraw4 As String
    Public WODraw5 As String
    ''' <summary>
    ''' Every field here keeps its last value between calls, for all callers, so an initial 0 holds
    ''' only until some routine first assigns it.
    ''' </summary>
    Public x_Count As Integer = 0
    Public x As Integer = 0
    Public xx As Integer = 0
    Public xc As Integer = 0
    Public y As Integer = 0
    Public z As Integer = 0
    Public n As Integer = 0
    Public x_Total As Integer = 0
    Public xy As Integer = 0
    Public i As Integer = 0
    Public N1L As Integer = 0
    Public N2L As Integer = 0
    Public N3L As Integer = 0
    Public N4L As Integer = 0
    Public N5L As Integer = 0
    Public k As Integer = 0
    Public SATM(30) As String
    ''' <summary>
    ''' These four flags start False and stay set, for every caller, until code clears them.
    ''' </summary>
    Public AutoSetA As Boolean = False
    Public ASAF As Boolean = False
    Public SALoad As Boolean = False
    Public VAAL As Boolean = False
    ''' <summary>
    ''' saTMAA1 to saTMAA29 are 29 arrays of 100001 strings, ten times the 10001 of the stc, y and
    ''' pa arrays.
    ''' </summary>
    Public saTMAA1(100000) As String
    Public saTMAA2(100000) As String
    Public saTMAA3(100000) As String
    Public saTMAA4(100000) As String
    Public saTMAA5(100000) As String
    Public saTMAA6(100000) As String
    Public saTMAA7(100000) As String
    Public saTMAA8(100000) As String
    Public saTMAA9(100000) As String
    Public saTMAA10(100000) As String
    Public saTMAA11(100000) As String
    Public saTMAA12(100000) As String
    Public saTMAA13(100000) As String
    Public saTMAA14(100000) As String
    Public saTMAA15(100000) As String
    Public saTMAA16(100000) As String
    Public saTMAA17(100000) As String
    Public saTMAA18(100000) As String
    Public saTMAA19(100000) As String
    Public saTMAA20(100000) As String
    Public saTMAA21(100000) As String
    Public saTMAA22(100000) As String
    Public saTMAA23(100000) As String
    Public saTMAA24(100000) As String
    Public saTMAA25(100000) As String
    Public saTMAA26(100000) As String
    Public saTMAA27(100000) As String
    Public saTMAA28(100000) As String
    Public saTMAA29(100000) As String
    ''' <summary>
    ''' stc1 to stc21 hold 10001 strings each, except stc6, whose bound of 100000 gives 100001.
    ''' </summary>
    Public stc1(10000) As String
    Public stc2(10000) As String
    Public stc3(10000) As String
    Public stc4(10000) As String
    Public stc5(10000) As String
    Public stc6(100000) As String
    Public stc7(10000) As String
    Public stc8(10000) As String
    Public stc9(10000) As String
    Public stc10(10000) As String
    Public stc11(10000) As String
    Public stc12(10000) As String
    Public stc13(10000) As String
    Public stc14(10000) As String
    Public stc15(10000) As String
    Public stc16(10000) As String
    Public stc17(10000) As String
    Public stc18(10000) As String
    Public stc19(10000) As String
    Public stc20(10000) As String
    Public stc21(10000) As String
    ''' <summary>
    ''' y1 to y29 are 29 arrays of 10001 strings.
    ''' </summary>
    Public y1(10000) As String
    Public y2(10000) As String
    Public y3(10000) As String
    Public y4(10000) As String
    Public y5(10000) As String
    Public y6(10000) As String
    Public y7(10000) As String
    Public y8(10000) As String
    Public y9(10000) As String
    Public y10(10000) As String
    Public y11(10000) As String
    Public y12(10000) As String
    Public y13(10000) As String
    Public y14(10000) As String
    Public y15(10000) As String
    Public y16(10000) As String
    Public y17(10000) As String
    Public y18(10000) As String
    Public y19(10000) As String
    Public y20(10000) As String
    Public y21(10000) As String
    Public y22(10000) As String
    Public y23(10000) As String
    Public y24(10000) As String
    Public y25(10000) As String
    Public y26(10000) As String
    Public y27(10000) As String
    Public y28(10000) As String
    Public y29(10000) As String
    ''' <summary>
    ''' These complete stc1 to stc29, matching the 29 arrays of the y, pa and saTMAA sets.
    ''' </summary>
    Public stc22(10000) As String
    Public stc23(10000) As String
    Public stc24(10000) As String
    Public stc25(10000) As String
    Public stc26(10000) As String
    Public stc27(10000) As String
    Public stc28(10000) As String
    Public stc29(10000) As String
    ''' <summary>
    ''' pa1 to pa29 are 29 arrays of 10001 strings each.
    ''' </summary>
    Public pa1(10000) As String
    Public pa2(10000) As String
    Public pa3(10000) As String
    Public pa4(10000) As String
    Public pa5(10000) As String
    Public pa6(10000) As String
    Public pa7(10000) As String
    Public pa8(10000) As String
    Public pa9(10000) As String
    Public pa10(10000) As String
    Public pa11(10000) As String
    Public pa12(10000) As String
    Public pa13(10000) As String
    Public pa14(10000) As String
    Public pa15(10000) As String
    Public pa16(10000) As String
    Public pa17(10000) As String
    Public pa18(10000) As String
    Public pa19(10000) As String
    Public pa20(10000) As String
    Public pa21(10000) As String
    Public pa22(10000) As String
    Public pa23(10000) As String
    Public pa24(10000) As String
    Public pa25(10000) As String
    Public pa26(10000) As String
    Public pa27(10000) As String
    Public pa28(10000) As String
    Public pa29(10000) As String
End Module
