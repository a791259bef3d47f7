' Turns each line of a chosen filter list into filled marks on a lottery play slip and sends them
' to a printer or a preview. On load, the combo box is filled with the lotto_filterN files found
' under Database/Filters. Choosing one sets FilterFile and takes its line count into FileLength
' through MdlFileLength.DbCount and CountTotal. The checkbox handlers keep integer flags for one
' multidraw slot, the Megaplier and the per-play quick picks, and the print page handler reads
' those flags at draw time. Each print button gets a new PrintDocument from PreparePrintDocument.
' Its PrintPage handler reads the file on page 1 and then keeps _x and _currentPage in fields so
' each later page continues where the previous one stopped.
Imports System.Drawing.Printing

Public Class PrintTickets

    ''' <summary>
    ''' Entry n is 1 when main number n is on the line being drawn. The array runs from 0 to 70, so
    ''' a number indexes its own slot. Because it is held as Object, every element read and write
    ''' below is late-bound.
    ''' </summary>
    Private ReadOnly _pbPrintNumbers As Object = New Integer(70) {}

    ' Multidraw checkbox buttons
    Private ReadOnly _pbPrintNumbersMd As Object = New Integer(7) {}

    ' PowerPlay

    Private ReadOnly _pbPrintNumbersPb As Object = New Integer(26) {}

    ''' <summary>
    ''' Set to 1 while CkbPP is checked. Print_PrintPage then fills the Megaplier box once per
    ''' ticket, not once per play.
    ''' </summary>
    Private _pbPrintNumbersPp As Integer

    ' QuickPick main and PowerBall
    Private _pbPrintNumbersQppbr1 As Integer
    Private _pbPrintNumbersQppbr2 As Integer
    Private _pbPrintNumbersQppbr3 As Integer
    Private _pbPrintNumbersQppbr4 As Integer
    Private _pbPrintNumbersQppbr5 As Integer
    ''' <summary>
    ''' The Qpr flags are the main-number quick picks for PLAY A to E, and the Qppbr flags above are
    ''' the Megaball ones. Print_PrintPage picks one flag of each set with Choose, by the line's
    ''' position within its ticket.
    ''' </summary>
    Private _pbPrintNumbersQpr1 As Integer
    Private _pbPrintNumbersQpr2 As Integer
    Private _pbPrintNumbersQpr3 As Integer
    Private _pbPrintNumbersQpr4 As Integer
    Private _pbPrintNumbersQpr5 As Integer


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub 'New

#End Region

#Region "    Declarations"

    '  ==============================================================================================================
    'Print multi-bets One tickets 5 across
    '_____________________________________________________________________________



    Private ReadOnly _iV1 As Integer = 0                      ' Location of letter for displaying Balance
    Private ReadOnly _iV2 As Integer = 0                      ' Pot
    Private ReadOnly _iV3 As Integer = 0                      ' Division #5 count
    Private ReadOnly _iV4 As Integer = 0                      ' Division #5 Amount
    Private ReadOnly _iV5 As Integer = 0                      ' Balance after Filters have been run

    Private ReadOnly _xiV1 As Integer                         ' Location of letter for displaying Balance
    Private ReadOnly _xiV2 As Integer                         ' Pot
    Private ReadOnly _xiV3 As Integer                         ' Division #5 count
    Private ReadOnly _xiV4 As Integer                         ' Division #5 Amount
    Private ReadOnly _xiV5 As Integer                         ' Balance after Filters have been run

    ' ===================================================================
    Private _linesOnPage As Integer                 '  counts lines per page '
    ''' <summary>
    ''' Recomputed on every page from FileLength and _maxLinesPerPage, and used only for the "Page x
    ''' of y" label.
    ''' </summary>
    Private _pageCount As Integer
    Private _maxLinesPerPage As Integer             '        Maximum lines per page
    ''' <summary>
    ''' Top of the ticket being drawn. It starts at the top margin on each page and moves down _iPp
    ''' after every fifth line.
    ''' </summary>
    Private _y As Integer                           ' Line starts here
    ''' <summary>
    ''' 1-based index of the next file line to print. It survives between PrintPage calls, so a new
    ''' page continues from it. PrintTickets_Load also uses it as its loop counter, which leaves it
    ''' at 101, but page 1 of every job sets it back to 1.
    ''' </summary>
    Private _x As Integer                           ' Main counter
    Private _iL1 As Integer                         ' increment in the x direction
    Private _iL2 As Integer

    Private _xqpm As Integer                        '  quick pick numbers (Main) x location
    Private _yqpm As Integer

    Private _qpmw As Integer                        '  quick pick numbers({Main) width

    Private _iQpm As Integer                        '  quick pick numbers (Main) Increment height

    Private _xqpb As Integer                        '  quick pick numbers ({Powerball) x location
    Private _yqpb As Integer

    Private _qpw As Integer                         '  quick pick numbers (Powerball) width

    Private _iQpb As Integer                        '  quick pick numbers (Powerball} Increment height
    Private _iQpbm As Integer

    ' main numbers

    Private ReadOnly _xmd As Integer
    ''' <summary>
    ''' ReadOnly and not assigned in the constructor, so it and _xmd keep 0. Multidraw marks
    ''' therefore sit on the Megaplier row at _ypp, spaced only by _iMd.
    ''' </summary>
    Private ReadOnly _ymd As Integer
    ''' <summary>
    ''' Set to 40 on page 1. Multidraw slot i is drawn i * 40 right of the margin.
    ''' </summary>
    Private _iMd As Integer

    Private ReadOnly _xiPb As Integer
    Private _xpb As Integer                             '  powerball
    Private _ypb As Integer
    Private _iPb As Integer

    Private ReadOnly _xiPp As Integer
    Private _xpp As Integer
    Private _ypp As Integer
    ''' <summary>
    ''' Set on page 1 to 15 grid rows, 150: the height of one ticket. It is also the divisor that
    ''' decides how many tickets fit on a page.
    ''' </summary>
    Private _iPp As Integer

    Private ReadOnly _xiQppb As Integer
    Private _iQppb As Integer

    Private ReadOnly _xiQp As Integer
    ''' <summary>
    ''' Horizontal step of 124 from one play to the next. Five plays span 620, which is where the
    ''' end block position is measured from.
    ''' </summary>
    Private _iQp As Integer

    Private ReadOnly _pbPrintNumbersV1 As Integer
    Private ReadOnly _pbPrintNumbersV2 As Integer
    Private ReadOnly _pbPrintNumbersV3 As Integer
    Private ReadOnly _pbPrintNumbersV4 As Integer
    Private ReadOnly _pbPrintNumbersV5 As Integer
    Private ReadOnly _pg As Integer
    ''' <summary>
    ''' Page 1 is the trigger for reading the file and setting the layout. The handler returns this
    ''' to 1 after the last page, so the next job starts over.
    ''' </summary>
    Private _currentPage As Integer = 1                    ' current page

    '___________________________________________________________________________________


    ' store x and y coordinate of parallelograms
    Private _yb1 As Integer
    ' Set if connected to previous parallelogram
    Private _iB1 As Integer
    ' Movement from last connected parallelogram
    Private _xb1 As Integer

    Private _yb2 As Integer
    ' Set if connected to previous parallelogram
    Private _iB2 As Integer
    ' Movement from last connected parallelogram
    Private _xb2 As Integer

    Private _ybe As Integer
    ' Set if connected to previous parallelogram
    Private _iBe As Integer
    ' Movement from last connected parallelogram
    Private _xbe As Integer

    Private ReadOnly _pbStartBlock1 As Integer
    Private ReadOnly _pbStartBlock2 As Integer
    Private ReadOnly _pbEndBlock1 As Integer

    ' Line at end of the end parallelogram
    Private ReadOnly _pbEndLine1 As Integer

    Private ReadOnly _pbEndLine2 As Integer

    ' The list chosen in this window's box. These hide mdlPublic's FilterFile and FileLength, which
    ' other jobs change, so printing reads the chosen list whatever ran in between.
    Private FilterFile As String
    ''' <summary>
    ''' Bounds the print loop and sets the progress bar maximum. It changes only when a list is
    ''' selected here.
    ''' </summary>
    Private FileLength As Integer


#End Region

#Region "      Print Buttons "
    ''' <summary>
    ''' Prints at once with a new PrintDocument's default printer settings, with no dialog. An empty
    ''' selection only shows a message.
    ''' </summary>
    Private Sub BtnPrintNow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrintNow.Click
        If Not CmbSelectDatabase.Text = String.Empty Then

            PreparePrintDocument().Print()

        Else

            MsgBox("Select From List Fist.")

        End If

    End Sub

    Private Sub BtnPrintPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrintPreview.Click


        If Not CmbSelectDatabase.Text = String.Empty Then

            ' The preview renders every page through Print_PrintPage, so after it the job state is
            ' back at page 1, just as after a real print.
            DlgPrintPreview.Document = PreparePrintDocument()
            DlgPrintPreview.WindowState = FormWindowState.Maximized
            ' =============================================================================
            '                          Print Preview

            DlgPrintPreview.ShowDialog()
        Else
            MsgBox("Select Database From List First.")
        End If

    End Sub

    ''' <summary>
    ''' Print is called only when the dialog returns OK. Cancelling leaves the prepared document
    ''' attached to DlgPrint but prints nothing.
    ''' </summary>
    Private Sub BtnPrintWithDialog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrintWithDialog.Click


        If Not CmbSelectDatabase.Text = String.Empty Then

            ' Look at print preview BtnPrintPreview_Click for more detailed explanations!
            ' Those can be the same for both methods
            DlgPrint.Document = PreparePrintDocument()

            ' We don't need to set the printername our own, this is acutally done by the PrintDialog.
            ' OK prints the document on the printer chosen there.
            If DlgPrint.ShowDialog() = DialogResult.OK Then DlgPrint.Document.Print()
        Else
            MsgBox("Select Database From List First.")
        End If

    End Sub
#End Region

#Region "    Button Click Event Methods"

    ''' <summary>
    ''' Repeats what a combo selection does: the name gets ".txt" appended and its line count is
    ''' read into this form's FileLength.
    ''' </summary>
    Private Sub BtnSelectDatabase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSelectDatabase.Click

        If Not CmbSelectDatabase.Text = String.Empty Then
            ' ==============================================================
            ' Get database Count for progress bar

            FilterFile = String.Format("{0}.txt", CmbSelectDatabase.Text)
            MdlFileLength.DbCount(FilterFile)
            FileLength = CountTotal

            ' ===============================================================
        Else

            MsgBox("Select Database From List First.")

        End If

    End Sub


#End Region

#Region "    MultiDraws #2,4,6,8,10,16 "

    ''' <summary>
    ''' At most one multidraw slot stays set. The boxes map CkbMD2 to slot 1, MD4 to 2, MD6 to 3,
    ''' MD8 to 4, MD10 to 5 and MD16 to 6. Checking a box sets its slot and unchecks the other five.
    ''' Each uncheck fires that box's own handler, which clears its slot and exits, so the explicit
    ''' zeroing only repeats that.
    ''' </summary>
    Private Sub CkbMD10_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbMD10.CheckedChanged

        If CkbMD10.Checked = True Then

            _pbPrintNumbersMd(5) = 1

        Else

            _pbPrintNumbersMd(5) = 0
            ' Leaving here on an uncheck keeps the cascade started by another box's handler to a
            ' single level, instead of clearing all the boxes again.
            Exit Sub

        End If

        CkbMD4.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(2) = 0
        CkbMD6.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(3) = 0
        CkbMD8.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(4) = 0
        CkbMD2.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(1) = 0
        CkbMD16.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(6) = 0

    End Sub

    ''' <summary>
    ''' Same rule as CkbMD10: checking sets slot 6 and clears slots 1 to 5.
    ''' </summary>
    Private Sub CkbMD16_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbMD16.CheckedChanged

        If CkbMD16.Checked = True Then

            _pbPrintNumbersMd(6) = 1

        Else

            _pbPrintNumbersMd(6) = 0
            Exit Sub

        End If

        CkbMD4.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(2) = 0
        CkbMD6.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(3) = 0
        CkbMD8.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(4) = 0
        CkbMD10.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(5) = 0
        CkbMD2.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(1) = 0


    End Sub

    ''' <summary>
    ''' Same rule for slot 1. Its own Exit Sub ends the handler when the other boxes uncheck it.
    ''' </summary>
    Private Sub CkbMD2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbMD2.CheckedChanged

        If CkbMD2.Checked = True Then

            _pbPrintNumbersMd(1) = 1

        Else

            _pbPrintNumbersMd(1) = 0
            Exit Sub

        End If

        CkbMD4.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(2) = 0
        CkbMD6.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(3) = 0
        CkbMD8.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(4) = 0
        CkbMD10.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(5) = 0
        CkbMD16.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(6) = 0

    End Sub

    Private Sub CkbMD4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbMD4.CheckedChanged

        If CkbMD4.Checked = True Then

            _pbPrintNumbersMd(2) = 1

        Else

            _pbPrintNumbersMd(2) = 0
            Exit Sub

        End If

        CkbMD2.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(1) = 0
        CkbMD6.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(3) = 0
        CkbMD8.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(4) = 0
        CkbMD10.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(5) = 0
        CkbMD16.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(6) = 0

    End Sub

    Private Sub CkbMD6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbMD6.CheckedChanged

        If CkbMD6.Checked = True Then

            _pbPrintNumbersMd(3) = 1

        Else

            _pbPrintNumbersMd(3) = 0
            Exit Sub

        End If

        CkbMD4.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(2) = 0
        CkbMD2.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(1) = 0
        CkbMD8.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(4) = 0
        CkbMD10.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(5) = 0
        CkbMD16.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(6) = 0

    End Sub

    Private Sub CkbMD8_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbMD8.CheckedChanged

        If CkbMD8.Checked = True Then

            _pbPrintNumbersMd(4) = 1

        Else

            _pbPrintNumbersMd(4) = 0
            Exit Sub

        End If

        CkbMD4.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(2) = 0
        CkbMD6.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(3) = 0
        CkbMD2.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(1) = 0
        CkbMD10.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(5) = 0
        CkbMD16.CheckState = CheckState.Unchecked
        _pbPrintNumbersMd(6) = 0

    End Sub

    ''' <summary>
    ''' Only flips the Megaplier flag. No other box is touched, so it can combine with any multidraw
    ''' slot.
    ''' </summary>
    Private Sub CkbPP_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbPP.CheckedChanged

        If CkbPP.Checked = True Then

            _pbPrintNumbersPp = 1

        Else

            _pbPrintNumbersPp = 0

        End If

    End Sub

#End Region

#Region "Buttom Controls"

#Region "    Power Play, QuickPick Buttons"

    ''' <summary>
    ''' Each of the five Megaball quick pick handlers rereads all five boxes. Whichever box changed,
    ''' the five Qppbr flags end up equal to the boxes' current states.
    ''' </summary>
    Private Sub CkbQPPA_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbQPPA.CheckedChanged

        If CkbQPPA.Checked = True Then    ' Power Ball

            _pbPrintNumbersQppbr1 = 1

        Else

            _pbPrintNumbersQppbr1 = 0

        End If

        If CkbQPPB.Checked = True Then

            _pbPrintNumbersQppbr2 = 1

        Else

            _pbPrintNumbersQppbr2 = 0

        End If

        If CkbQPPC.Checked = True Then

            _pbPrintNumbersQppbr3 = 1

        Else

            _pbPrintNumbersQppbr3 = 0

        End If

        If CkbQPPD.Checked = True Then

            _pbPrintNumbersQppbr4 = 1

        Else

            _pbPrintNumbersQppbr4 = 0

        End If

        If CkbQPPE.Checked = True Then

            _pbPrintNumbersQppbr5 = 1

        Else

            _pbPrintNumbersQppbr5 = 0

        End If

    End Sub

    Private Sub CkbQPPB_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbQPPB.CheckedChanged

        If CkbQPPA.Checked = True Then    ' Power Ball

            _pbPrintNumbersQppbr1 = 1

        Else

            _pbPrintNumbersQppbr1 = 0

        End If

        If CkbQPPB.Checked = True Then

            _pbPrintNumbersQppbr2 = 1

        Else

            _pbPrintNumbersQppbr2 = 0

        End If

        If CkbQPPC.Checked = True Then

            _pbPrintNumbersQppbr3 = 1

        Else

            _pbPrintNumbersQppbr3 = 0

        End If

        If CkbQPPD.Checked = True Then

            _pbPrintNumbersQppbr4 = 1

        Else

            _pbPrintNumbersQppbr4 = 0

        End If

        If CkbQPPE.Checked = True Then

            _pbPrintNumbersQppbr5 = 1

        Else

            _pbPrintNumbersQppbr5 = 0

        End If

    End Sub

    Private Sub CkbQPPC_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbQPPC.CheckedChanged

        If CkbQPPA.Checked = True Then    ' Power Ball

            _pbPrintNumbersQppbr1 = 1

        Else

            _pbPrintNumbersQppbr1 = 0

        End If

        If CkbQPPB.Checked = True Then

            _pbPrintNumbersQppbr2 = 1

        Else

            _pbPrintNumbersQppbr2 = 0

        End If

        If CkbQPPC.Checked = True Then

            _pbPrintNumbersQppbr3 = 1

        Else

            _pbPrintNumbersQppbr3 = 0

        End If

        If CkbQPPD.Checked = True Then

            _pbPrintNumbersQppbr4 = 1

        Else

            _pbPrintNumbersQppbr4 = 0

        End If

        If CkbQPPE.Checked = True Then

            _pbPrintNumbersQppbr5 = 1

        Else

            _pbPrintNumbersQppbr5 = 0

        End If

    End Sub

    Private Sub CkbQPPD_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbQPPD.CheckedChanged

        If CkbQPPA.Checked = True Then    ' Power Ball

            _pbPrintNumbersQppbr1 = 1

        Else

            _pbPrintNumbersQppbr1 = 0

        End If

        If CkbQPPB.Checked = True Then

            _pbPrintNumbersQppbr2 = 1

        Else

            _pbPrintNumbersQppbr2 = 0

        End If

        If CkbQPPC.Checked = True Then

            _pbPrintNumbersQppbr3 = 1

        Else

            _pbPrintNumbersQppbr3 = 0

        End If

        If CkbQPPD.Checked = True Then

            _pbPrintNumbersQppbr4 = 1

        Else

            _pbPrintNumbersQppbr4 = 0

        End If

        If CkbQPPE.Checked = True Then

            _pbPrintNumbersQppbr5 = 1

        Else

            _pbPrintNumbersQppbr5 = 0

        End If

    End Sub

    Private Sub CkbQPPE_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbQPPE.CheckedChanged

        If CkbQPPA.Checked = True Then    ' Power Ball

            _pbPrintNumbersQppbr1 = 1

        Else

            _pbPrintNumbersQppbr1 = 0

        End If

        If CkbQPPB.Checked = True Then

            _pbPrintNumbersQppbr2 = 1

        Else

            _pbPrintNumbersQppbr2 = 0

        End If

        If CkbQPPC.Checked = True Then

            _pbPrintNumbersQppbr3 = 1

        Else

            _pbPrintNumbersQppbr3 = 0

        End If

        If CkbQPPD.Checked = True Then

            _pbPrintNumbersQppbr4 = 1

        Else

            _pbPrintNumbersQppbr4 = 0

        End If

        If CkbQPPE.Checked = True Then

            _pbPrintNumbersQppbr5 = 1

        Else

            _pbPrintNumbersQppbr5 = 0

        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the main-number quick picks: any of the five boxes refreshes all five Qpr
    ''' flags at once.
    ''' </summary>
    Private Sub CkbQPPMNA_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbQPPMNA.CheckedChanged

        If CkbQPPMNA.Checked = True Then

            _pbPrintNumbersQpr1 = 1

        Else

            _pbPrintNumbersQpr1 = 0

        End If

        If CkbQPPMNB.Checked = True Then

            _pbPrintNumbersQpr2 = 1

        Else

            _pbPrintNumbersQpr2 = 0

        End If

        If CkbQPPMNC.Checked = True Then

            _pbPrintNumbersQpr3 = 1

        Else

            _pbPrintNumbersQpr3 = 0

        End If

        If CkbQPPMND.Checked = True Then

            _pbPrintNumbersQpr4 = 1

        Else

            _pbPrintNumbersQpr4 = 0

        End If

        If CkbQPPMNE.Checked = True Then

            _pbPrintNumbersQpr5 = 1

        Else

            _pbPrintNumbersQpr5 = 0

        End If

    End Sub

    Private Sub CkbQPPMNB_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbQPPMNB.CheckedChanged


        If CkbQPPMNA.Checked = True Then

            _pbPrintNumbersQpr1 = 1

        Else

            _pbPrintNumbersQpr1 = 0

        End If

        If CkbQPPMNB.Checked = True Then

            _pbPrintNumbersQpr2 = 1

        Else

            _pbPrintNumbersQpr2 = 0

        End If

        If CkbQPPMNC.Checked = True Then

            _pbPrintNumbersQpr3 = 1

        Else

            _pbPrintNumbersQpr3 = 0

        End If

        If CkbQPPMND.Checked = True Then

            _pbPrintNumbersQpr4 = 1

        Else

            _pbPrintNumbersQpr4 = 0

        End If

        If CkbQPPMNE.Checked = True Then

            _pbPrintNumbersQpr5 = 1

        Else

            _pbPrintNumbersQpr5 = 0

        End If

    End Sub

    Private Sub CkbQPPMNC_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbQPPMNC.CheckedChanged

        If CkbQPPMNA.Checked = True Then

            _pbPrintNumbersQpr1 = 1

        Else

            _pbPrintNumbersQpr1 = 0

        End If

        If CkbQPPMNB.Checked = True Then

            _pbPrintNumbersQpr2 = 1

        Else

            _pbPrintNumbersQpr2 = 0

        End If

        If CkbQPPMNC.Checked = True Then

            _pbPrintNumbersQpr3 = 1

        Else

            _pbPrintNumbersQpr3 = 0

        End If

        If CkbQPPMND.Checked = True Then

            _pbPrintNumbersQpr4 = 1

        Else

            _pbPrintNumbersQpr4 = 0

        End If

        If CkbQPPMNE.Checked = True Then

            _pbPrintNumbersQpr5 = 1

        Else

            _pbPrintNumbersQpr5 = 0

        End If

    End Sub

    Private Sub CkbQPPMND_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbQPPMND.CheckedChanged

        If CkbQPPMNA.Checked = True Then

            _pbPrintNumbersQpr1 = 1

        Else

            _pbPrintNumbersQpr1 = 0

        End If

        If CkbQPPMNB.Checked = True Then

            _pbPrintNumbersQpr2 = 1

        Else

            _pbPrintNumbersQpr2 = 0

        End If

        If CkbQPPMNC.Checked = True Then

            _pbPrintNumbersQpr3 = 1

        Else

            _pbPrintNumbersQpr3 = 0

        End If

        If CkbQPPMND.Checked = True Then

            _pbPrintNumbersQpr4 = 1

        Else

            _pbPrintNumbersQpr4 = 0

        End If

        If CkbQPPMNE.Checked = True Then

            _pbPrintNumbersQpr5 = 1

        Else

            _pbPrintNumbersQpr5 = 0

        End If

    End Sub

    Private Sub CkbQPPMNE_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CkbQPPMNE.CheckedChanged

        If CkbQPPMNA.Checked = True Then

            _pbPrintNumbersQpr1 = 1

        Else

            _pbPrintNumbersQpr1 = 0

        End If

        If CkbQPPMNB.Checked = True Then

            _pbPrintNumbersQpr2 = 1

        Else

            _pbPrintNumbersQpr2 = 0

        End If

        If CkbQPPMNC.Checked = True Then

            _pbPrintNumbersQpr3 = 1

        Else

            _pbPrintNumbersQpr3 = 0

        End If

        If CkbQPPMND.Checked = True Then

            _pbPrintNumbersQpr4 = 1

        Else

            _pbPrintNumbersQpr4 = 0

        End If

        If CkbQPPMNE.Checked = True Then

            _pbPrintNumbersQpr5 = 1

        Else

            _pbPrintNumbersQpr5 = 0

        End If

    End Sub


    ''' <summary>
    ''' Selecting a list sets FilterFile to the name plus ".txt", so lotto_filter3 becomes
    ''' lotto_filter3.txt. It then counts that file's lines through DbCount into FileLength, so no
    ''' button press is needed before printing.
    ''' </summary>
    Private Sub CmbSelectDatabase_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbSelectDatabase.SelectedIndexChanged

        If Not CmbSelectDatabase.Text = String.Empty Then

            ' ======================================================================
            ' Selecting current filter
            ' ======================================================================
            ' =========================================================================================
            FilterFile = String.Format("{0}.txt", CmbSelectDatabase.Text)
            ' ________________________________________________________________________________
            MdlFileLength.DbCount(FilterFile)
            FileLength = CountTotal

        End If

    End Sub


#End Region

#End Region

#Region "    PrintDocument functions"


    ''' <summary>
    ''' Each call makes a new PrintDocument with only Print_PrintPage attached, so handlers never
    ''' pile up across jobs. All state between pages lives in this form's fields.
    ''' </summary>
    Private Function PreparePrintDocument() As PrintDocument

        Dim printDocument As New PrintDocument()

        ' It is important to add an event handler for the PrintPage event.
        AddHandler printDocument.PrintPage, AddressOf Print_PrintPage

        Return printDocument

    End Function

    ''' <summary>
    ''' Draws one page of play slips from FilterFile, whose lines read "NN NN NN NN NN MM": five
    ''' lines to a ticket as PLAY A to E side by side, tickets down the page as far as they fit.
    ''' _x is the 1-based line for ReadLine; page 1 starts every job at line 1 again. Units are
    ''' hundredths of an inch from the margin corner.
    ''' </summary>
    Private Sub Print_PrintPage(sender As Object, e As PrintPageEventArgs)

        ' Static, so the list read on page 1 is kept for the later pages of the same job.
        Static lines As List(Of String)
        Dim left As Integer = e.MarginBounds.Left
        Dim px As Integer
        Dim text As String

        If _currentPage = 1 Then

            ' Read only on page 1, from Database/Filters under the program folder. A missing file
            ' throws here, before anything is drawn.
            lines = IO.File.ReadAllLines(String.Format("{0}/Database/Filters/{1}", My.Application.Info.DirectoryPath, FilterFile)).ToList()
            _x = 1

            ' Grid cell _iL1 wide and _iL2 high; each play moves _iQp (its quick picks _iQp and
            ' _iQppb) to the right. Row 0 holds the blocks, rows 1-7 the numbers 1-70 ten to a
            ' row, rows 9-11 the Megaball, row 12 the quick picks, row 13 Megaplier and multidraw.
            _iL1 = 12 : _iL2 = 10
            _iQp = 124 : _iQppb = 124
            ' Megaball grid: it starts 9 rows down with the same 12 pitch across. For example, 14
            ' is column 3, row 1, so its mark lands 36 right and 100 down from the ticket top.
            _xpb = 0 : _ypb = 9 * _iL2 : _iPb = 12
            _xqpm = 0 : _yqpm = 12 * _iL2 : _qpmw = 50 : _iQpm = 6
            _xqpb = 60 : _yqpb = 12 * _iL2 : _qpw = 50 : _iQpb = 6
            ' Megaplier at 300 across on row 13. _iPp is a whole ticket, so tickets stack 150
            ' apart.
            _xpp = 300 : _ypp = 13 * _iL2 : _iPp = 15 * _iL2
            _iMd = 40

        End If

        ' Tickets that fit, times five lines each. A margin area 900 high gives 900 \ 150 = 6
        ' tickets, so 30 lines per page.
        _maxLinesPerPage = 5 * (e.MarginBounds.Height \ _iPp)
        ' For the label only. For example, 95 lines / 30 gives about 3.17, which is passed to
        ' RoundUp with 0 digits.
        _pageCount = CInt(RoundUp(FileLength / _maxLinesPerPage, 0))
        _linesOnPage = 0
        _y = e.MarginBounds.Top

        ' Stops at the end of the list or when the page is full. A last ticket with fewer than
        ' five lines is drawn with fewer plays.
        Do While _x <= FileLength AndAlso _linesOnPage < _maxLinesPerPage

            ' Once per ticket, on its first line, the ticket-wide marks are drawn before any play.
            If _linesOnPage Mod 5 = 0 Then

                ' Once a ticket: start blocks 1 and 2 joined at the left, the end block at the
                ' right, then the Megaplier and the one multidraw slot chosen.
                _xb1 = left : _yb1 = _y
                _xb2 = _xb1 + 24 : _yb2 = _y
                ' Five plays span 5 * 124 = 620, so the end block starts at 592 and ends at 616.
                _xbe = left + 5 * _iQp - 28 : _ybe = _y
                For Each b In {New Point(_xb1, _yb1), New Point(_xb2, _yb2), New Point(_xbe, _ybe)}
                    ' Each block is a slanted shape 6 high: its top edge runs x+4 to x+24 and its
                    ' bottom x to x+20. Block 2 starts 24 further right, so its lower-left corner
                    ' meets block 1's top-right corner.
                    e.Graphics.FillPolygon(Brushes.Black, {New Point(b.X + 4, b.Y), New Point(b.X + 24, b.Y), New Point(b.X + 20, b.Y + 6), b + New Size(0, 6)})
                Next

                ' Marks are 4 smaller than a cell, 8 by 6, which leaves a gap between neighbouring
                ' boxes.
                If _pbPrintNumbersPp = 1 Then e.Graphics.FillRectangle(Brushes.Black, left + _xpp, _y + _ypp, _iL1 - 4, _iL2 - 4)

                For i = 1 To 6
                    ' Slot i is drawn at left + i * 40. For example, CkbMD6 sets slot 3, drawn at
                    ' left + 120 on the Megaplier row.
                    If _pbPrintNumbersMd(i) = 1 Then e.Graphics.FillRectangle(Brushes.Black, left + _xmd + i * _iMd, _y + _ypp + _ymd, _iL1 - 4, _iL2 - 4)
                Next

            End If

            text = ReadLine(_x, lines)
            ' Both arrays are cleared for every line so that marks from the previous play do not
            ' carry over.
            For i = 0 To 70 : _pbPrintNumbers(i) = 0 : Next
            For i = 0 To 26 : _pbPrintNumbersPb(i) = 0 : Next
            ' Fields start at characters 1, 4, 7, 10 and 13, so "05 12 33 47 69 14" marks 5, 12,
            ' 33, 47 and 69. A blank field gives Val 0 and marks slot 0, which the draw loop
            ' skips. A value above 70 throws.
            For i = 0 To 4 : _pbPrintNumbers(CInt(Val(Mid(text, 3 * i + 1, 2)))) = 1 : Next
            ' The last field, at characters 16 and 17: 14 in the example above.
            _pbPrintNumbersPb(CInt(Val(Mid(text, 16, 2)))) = 1

            ' Left edge of this play. PLAY C, the third line of a ticket, starts 2 * 124 = 248
            ' right of the margin.
            px = left + (_linesOnPage Mod 5) * _iQp
            For i = 1 To 70
                ' Ten numbers per row, starting at grid row 1. For example, 33 is column 2, row 4,
                ' so its mark is at px + 24, _y + 40. 70 is at px + 108, _y + 70.
                If _pbPrintNumbers(i) = 1 Then e.Graphics.FillRectangle(Brushes.Black, px + ((i - 1) Mod 10) * _iL1, _y + ((i - 1) \ 10 + 1) * _iL2, _iL1 - 4, _iL2 - 4)
            Next
            For i = 1 To 26
                ' Megaball rows 9 to 11. For example, 26 is column 5 in the third row, so its mark
                ' is at px + 60, _y + 110.
                If _pbPrintNumbersPb(i) = 1 Then e.Graphics.FillRectangle(Brushes.Black, px + _xpb + ((i - 1) Mod 10) * _iPb, _y + _ypb + ((i - 1) \ 10) * _iL2, _iL1 - 4, _iL2 - 4)
            Next

            ' Choose is 1-based, so line positions 0 to 4 within the ticket select the flags for
            ' PLAY A to E.
            If Choose(_linesOnPage Mod 5 + 1, _pbPrintNumbersQpr1, _pbPrintNumbersQpr2, _pbPrintNumbersQpr3, _pbPrintNumbersQpr4, _pbPrintNumbersQpr5) = 1 Then
                e.Graphics.FillRectangle(Brushes.Black, px + _xqpm, _y + _yqpm, _qpmw, _iQpm)
            End If
            If Choose(_linesOnPage Mod 5 + 1, _pbPrintNumbersQppbr1, _pbPrintNumbersQppbr2, _pbPrintNumbersQppbr3, _pbPrintNumbersQppbr4, _pbPrintNumbersQppbr5) = 1 Then
                ' Same column as px, since _iQppb equals _iQp, then 60 across, next to the 50-wide
                ' main quick pick bar.
                e.Graphics.FillRectangle(Brushes.Black, left + (_linesOnPage Mod 5) * _iQppb + _xqpb, _y + _yqpb, _qpw, _iQpb)
            End If

            _x += 1
            _linesOnPage += 1
            ' After every fifth line, the next ticket starts one ticket height lower.
            If _linesOnPage Mod 5 = 0 Then _y += _iPp

        Loop

        PgbPrintPB.Maximum = FileLength
        ' _x - 1 is the number of lines printed so far. The loop never takes _x past FileLength +
        ' 1, so the value stays within Maximum.
        PgbPrintPB.Value = _x - 1
        LblPagesProgressBar.Text = String.Format("Page {0} of {1}", _currentPage, _pageCount)

        e.HasMorePages = _x <= FileLength
        _currentPage = If(e.HasMorePages, _currentPage + 1, 1)

    End Sub

#End Region

    ''' <summary>
    ''' Adds lotto_filter0 to lotto_filter100, one entry for each file that exists. Dir returns an
    ''' empty string when there is no match, so a length of 0 skips that number.
    ''' </summary>
    Private Sub PrintTickets_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' ===========================================================================
        '  ComboBox for a list of files to select with a selection of 
        ' some sort of identifier for the contents of the file
        ' This will be used for filter selection
        ' =============================================================================


        For _x = 0 To 100


            If Len(Dir(String.Format("{0}/Database/Filters/lotto_filter{1}.txt", My.Application.Info.DirectoryPath, _x), FileAttribute.Normal)) > 0 Then

                CmbSelectDatabase.Items.Add(String.Format("lotto_filter{0}", _x))

            End If


            ' Lets the form process pending messages between the 101 directory checks.
            My.Application.DoEvents()

        Next

    End Sub


End Class
