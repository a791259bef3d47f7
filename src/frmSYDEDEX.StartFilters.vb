Imports EvriDor.Filters
Partial Public Class frmSYDEDEX
    Inherits Form

    ''' <summary>
    ''' Each click does one step of a filter run. It clears the timing labels, tallies the checked
    ''' boxes into _checkFilterCount, and sets tab pages, timing labels and result controls from
    ''' that tally and from lblFilterName's caption. It then starts at most one filter, the
    ''' lowest-numbered box still checked. The Alt+S path in the key-down handler calls this method
    ''' with Nothing for both arguments, which works because neither sender nor e is read here.
    ''' </summary>
    Public Sub CmdStartm_Click_1(sender As Object, e As EventArgs) Handles cmdStartm.Click
        ' Clearing these labels keeps the end and elapsed times of an earlier run off screen
        ' during this one.
        EndLbl_Time.Text = String.Empty
        Elapse_Time.Text = String.Empty
        ' Timer2 is switched on before any test, so it runs after every click, even one where no
        ' box is checked and no filter is created. The non-idle branch of the caption test enables
        ' it again, which leaves it as it already is.
        Timer2.Enabled = True
        ' Both buttons are disabled before any checks. The idle branch of the caption test turns
        ' them back on, and the filter 29 branch enables result viewing after its filter.
        cmdStartm.Enabled = False
        ' cmbViewResults is not touched here. It is disabled only in the first branch of the count
        ' test, so on the Else path it keeps the state it had before the click.
        btnViewResults.Enabled = False
        ' This method never sets SALoad, so the hidden SetAnswers form is shown on every click
        ' until other code sets the flag True.
        If SALoad = False Then
            Dim SetAns As New SetAnswers
            ' SetAnswers.Show acts on the Visual Basic default form instance, not on SetAns. Show
            ' creates the window and raises its Load event. Setting Visible to False straight
            ' after hides it, so the form is loaded without staying on screen.
            SetAnswers.Show()
            ' While SALoad stays False, each click shows and hides the same default instance
            ' again, so repeated clicks do not stack extra hidden windows. If that instance has
            ' been closed and disposed, Visual Basic creates a fresh one the next time SetAnswers
            ' is referenced, and its Load event runs again.
            SetAnswers.Visible = False
        End If
        ' The tally adds to the current value of the _checkFilterCount field. This method never
        ' sets that field back to zero, so the result includes whatever the field held before the
        ' click. Only the Checked state counts, so an Indeterminate box is not tallied, and the
        ' chain below skips it too.
        If ChkFilter1.CheckState = CheckState.Checked Then _checkFilterCount += 1
        ' The 29 tests are separate If lines rather than an ElseIf chain, so every checked box
        ' adds one. For example, with the field at 0 and boxes 2, 15 and 29 checked, the field
        ' ends at 3.
        If ChkFilter2.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter3.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter4.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter5.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter6.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter7.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter8.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter9.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter10.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter11.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter12.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter13.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter14.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter15.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter16.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter17.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter18.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter19.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter20.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter21.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter22.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter23.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter24.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter25.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter26.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter27.CheckState = CheckState.Checked Then _checkFilterCount += 1
        If ChkFilter28.CheckState = CheckState.Checked Then _checkFilterCount += 1
        ' No DoEvents runs between this tally and the ElseIf chain below, so no queued click or
        ' key press can change a box in between. The chain therefore sees exactly the boxes just
        ' counted.
        If ChkFilter29.CheckState = CheckState.Checked Then _checkFilterCount += 1

        ' There are 29 boxes, so the tally alone adds at most 29. The Else branch can therefore
        ' run only when the field already held a value above zero before the tally. Both paths
        ' make the timing labels visible, but only this path enables Elapse_Time.
        If _checkFilterCount <= 29 Then
            ' Both result controls are turned off while the tally is in range. This block runs
            ' before the caption test, whose idle branch turns them straight back on in the same
            ' click. So with the caption "Finished..." they end enabled, and with any non-idle
            ' caption they end disabled unless the filter 29 branch runs.
            cmbViewResults.Enabled = False
            btnViewResults.Enabled = False
            ' This value holds only until the caption test, whose idle branch sets Enabled back to
            ' False. Elapse_Time therefore ends enabled only when the tally is in range and
            ' lblFilterName shows neither idle caption.
            Elapse_Time.Enabled = True
            ' The resets inside this loop run once per tab page rather than once overall, and the
            ' final values are the same as a single pass. If the control had no pages, the loop
            ' body would not run and those resets would be skipped.
            For p = 0 To tabPBFS.TabPages.Count - 1
                ' Pages are fetched by index from 0 to Count - 1. The loop changes only each
                ' page's Enabled flag and never adds or removes pages, so the count read at the
                ' start stays valid throughout.
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                ' Each page is disabled first and then re-enabled by name. A page's state from an
                ' earlier click therefore never carries over, and every page not named below ends
                ' disabled.
                oneTabPage.Enabled = False
                ' Pages are matched by Name as literal strings. A page whose designer Name differs
                ' from these, even by spelling, stays disabled. At this point only tabMain,
                ' tabFilters, tabStats and tabAbout remain usable, and a filter branch below
                ' widens that set.
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                ' tabCheck_Results, tabUpdate and tabSetings are not in this list, so they are
                ' disabled here. If a filter branch runs later in this click, its own loop turns
                ' them back on. If no box is checked, nothing else in this method re-enables them.
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                ' Setting the variable to Nothing clears only the local reference. The page itself
                ' stays in tabPBFS.TabPages.
                oneTabPage = Nothing
                TestModeiCount = 1
                TestModeiCount_T = 1
                Start_Total = 0
                ' The three timing labels are made visible on every path. Both branches of the
                ' count test and both branches of the caption test set them, so after any click
                ' they are shown.
                Elapse_Time.Visible = True
                lblRemaining_Time.Visible = True
                lblPerSecond.Visible = True
                ' The Else path of the count test skips this reset, and the filter 1 branch's own
                ' tab loop does not clear _matchKeepOld. So if filter 1 starts from the Else path,
                ' nothing in this method clears the value.
                _matchKeepOld = 0
            Next p
        Else
            ' In this path Elapse_Time is shown but left disabled, unlike the path above, which
            ' enables it.
            Elapse_Time.Enabled = False
            ' A worked case for this path: the field has grown to 26 over earlier clicks and 4
            ' boxes are checked, so the tally gives 30, which is above 29. The tab pages and
            ' cmbViewResults then keep the states they had before the click, and the counter
            ' resets inside the loop above are skipped.
            Elapse_Time.Visible = True
            lblRemaining_Time.Visible = True
            lblPerSecond.Visible = True

        End If

        ' These two captions count as the idle state: the wait picture is hidden, and the start
        ' and result controls disabled at the top are turned back on. Any other caption counts as
        ' a run in progress. The match is on exact text, so changing either caption elsewhere
        ' changes which branch runs.
        If lblFilterName.Text = "Finished..." OrElse lblFilterName.Text = "Mega Millions Filter System" Then
            ' The Load handler sets lblFilterName to "Mega Millions Filter System", so the first
            ' click after start-up takes this branch. The wait picture hidden here stays hidden
            ' only when no box is checked. Otherwise the branch that runs below makes it visible
            ' again before creating its filter.
            picWait.Visible = False
            Elapse_Time.Visible = True
            ' This overrides the True set in the in-range count branch. With an idle caption,
            ' Elapse_Time is therefore always shown but disabled.
            Elapse_Time.Enabled = False
            lblRemaining_Time.Visible = True
            lblPerSecond.Visible = True
            cmbViewResults.Enabled = True
            btnViewResults.Enabled = True
            ' Re-enabling the start button is what lets the user click again for the next checked
            ' filter. With a non-idle caption, nothing later in this method enables cmdStartm, so
            ' it stays disabled after the handler returns.
            cmdStartm.Enabled = True
            btnViewResults.Enabled = True
        Else
            ' The wait picture is shown whenever the caption is not one of the two idle texts.
            ' Each filter branch below also shows it again after its resets.
            picWait.Visible = True
            Timer2.Enabled = True
            Elapse_Time.Visible = True
            lblRemaining_Time.Visible = True
            lblPerSecond.Visible = True
        End If

        ' Only the first checked box in this ElseIf chain, taken in order 1 to 29, is handled on
        ' each click, and every branch ends with Exit Sub. The next filter needs another click,
        ' and by then this box has been unchecked so the chain moves on. If no box is checked, no
        ' branch runs and the method ends after the label setup above.
        If ChkFilter1.CheckState = Windows.Forms.CheckState.Checked Then
            ' _sfn receives the number of the filter this branch starts, from 1 through 29 in
            ' the same order as the boxes.
            _sfn = 1
            ' Assigning the number 0 to Text relies on implicit conversion to the string "0",
            ' which compiles only with Option Strict Off. The same label and counter reset opens
            ' every branch, so each filter's displayed counts start at zero.
            lblFT.Text = 0
            lblFNM.Text = 0
            ' Fnm and Ft are zeroed in the same step as lblFNM and lblFT, before the DoEvents
            ' below. Any handler that runs during that call reads zeros from both the fields and
            ' the labels.
            Fnm = 0
            Ft = 0
            ' Nothing in this method hides this tick again, so it remains as the mark that filter
            ' 1 has been handled.
            picCheck01.Visible = True
            ' Unchecking is what makes the next click fall past this branch to the next checked
            ' filter. Disabling the box stops it from being checked again from the screen while it
            ' stays disabled.
            ChkFilter1.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter1.Enabled = False
            ' This makes the wait picture visible whichever branch of the caption test ran, so it
            ' is on screen whenever a filter object is about to be created.
            picWait.Visible = True
            ' ResultsSave, SavePlace, TestModeiCount, TestModeiCount_T and Start_Total are set to
            ' 0, 0, 1, 1 and 0. Each filter then starts from the same values instead of those left
            ' by the previous one.
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            ' Only the filter 1 branch sets FilterRunNumber. Every other branch leaves it at
            ' whatever value it already holds.
            FilterRunNumber = 2
            ' Keeps _checkFilterCount equal to the number of boxes still checked after this one is
            ' unchecked. For example, starting from zero with boxes 1, 4 and 9 checked, the tally
            ' gives 3 and this line leaves 2.
            _checkFilterCount -= 1
            ' DoEvents lets the reset labels, the tick, the cleared box and the wait picture paint
            ' before the filter object is built. It also processes any queued input and timer
            ' ticks here, so other handlers can run in the middle of this method.
            My.Application.DoEvents()

            ' The first page is selected before the loop below disables pages. The shown page
            ' therefore stays usable as long as the first page is one of the names the loop keeps
            ' enabled.
            tabPBFS.SelectedIndex = 0
            ' Fn is not used again in this method, so any work this line causes happens in the
            ' Filter01 constructor, before the tab loop below runs. The reference is dropped when
            ' the branch exits. Every FilterNN line below follows the same pattern.
            Dim Fn As New Filter01
            ' This second pass leaves Main, Filters, Check_Results, Update, Setings, Stats and
            ' About enabled. It runs after the earlier loop, so its set of pages overrides that
            ' loop's set.
            For p = 0 To tabPBFS.TabPages.Count - 1
                ' As in the first loop, pages are read by index. This loop runs only after
                ' Filter01 has been created, so while the constructor runs, the pages still hold
                ' the states set earlier in this click.
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                ' tabCheck_Results, tabUpdate and tabSetings are the three pages this loop adds to
                ' the first loop's set. Within a click they become usable only once a filter
                ' branch has run.
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
            Next
            ' Leaving here skips the closing steps that only the filter 29 branch runs. After
            ' filter 1, the result controls therefore keep the states the caption test gave them.
            Exit Sub

        ElseIf ChkFilter2.CheckState = Windows.Forms.CheckState.Checked Then
            ' This branch follows the filter 1 branch step for step, except that it does not set
            ' FilterRunNumber and its tab loop also clears _matchKeepOld.
            _sfn = 2
            lblFT.Text = 0
            lblFNM.Text = 0
            ' The tick for filter 2 is shown before the box is unchecked and before Fnm and Ft are
            ' cleared. All of these land before the DoEvents below, so their order within the
            ' branch has no visible effect.
            picCheck02.Visible = True
            ChkFilter2.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter2.Enabled = False
            Fnm = 0
            Ft = 0
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            ' The decrement runs before DoEvents, so any handler that runs during that call
            ' already sees the count without this filter. For example, with the field at 0 and
            ' boxes 2 and 5 checked, it reads 1 here.
            _checkFilterCount -= 1
            My.Application.DoEvents()

            tabPBFS.SelectedIndex = 0
            ' Filter02 is created while the tab pages still hold the states set earlier in this
            ' click. The loop below resets them only after construction returns.
            Dim Fn As New Filter02

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                ' _matchKeepOld is cleared once per page, which ends with the same zero as a
                ' single reset.
                _matchKeepOld = 0
            Next

            ' Exiting here leaves the remaining boxes for later clicks. In the example above, box
            ' 5 would be handled on the next click.
            Exit Sub

        ElseIf ChkFilter3.CheckState = Windows.Forms.CheckState.Checked Then
            ' Branches 3 to 28 repeat the filter 2 steps with their own box, tick and FilterNN
            ' class. Three of them differ: filter 7 skips the TestModeiCount, TestModeiCount_T and
            ' Start_Total resets, filter 15 shows PictureBox2 as its tick, and filter 24 calls
            ' Update_Check_numbers inside its tab loop. The place of the Fnm and Ft resets
            ' relative to the tick varies between branches, but all of these run before DoEvents.
            _sfn = 3
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck03.Visible = True
            ChkFilter3.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter3.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            ' The field is never reset between clicks, so each click's tally builds on what
            ' earlier clicks left. For example, with boxes 3 and 10 checked and the field at 0,
            ' this click tallies 2 and leaves 1. The next click tallies box 10 onto that 1, giving
            ' 2, and filter 10's branch brings it back to 1.
            _checkFilterCount -= 1
            My.Application.DoEvents()
            ' If page 0 is not already selected, this change raises the tab control's selection
            ' events. Any handler for them therefore runs here, before Filter03 exists.
            tabPBFS.SelectedIndex = 0
            ' The class is chosen only by which branch runs. Nothing passes the filter number to
            ' it here, though _sfn was set at the top of the branch.
            Dim Fn As New Filter03

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                ' This reset runs after Filter03 has been created. Whatever the constructor leaves
                ' in _matchKeepOld is replaced by 0 before the handler returns, provided the tab
                ' control has pages.
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter4.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 4
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck04.Visible = True
            ChkFilter4.CheckState = Windows.Forms.CheckState.Unchecked
            ' A disabled box cannot be checked from the screen, and nothing in this method enables
            ' any ChkFilter box again. So within this method's logic each filter starts at most
            ' once.
            ChkFilter4.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter04
            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter5.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 5
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck05.Visible = True
            ChkFilter5.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter5.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            ' When the caption was idle, cmdStartm was re-enabled above, so a click queued on it
            ' can run this handler again inside this DoEvents. With any other caption the button
            ' is still disabled at this point. Timer ticks such as Timer1's clock update can also
            ' run here.
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter05

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter6.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 6
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck06.Visible = True
            ChkFilter6.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter6.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            ' Page 0 is selected before the filter is built, so the first page is on screen while
            ' Filter06 is constructed, whichever page the user was on.
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter06

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter7.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 7
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck07.Visible = True
            ChkFilter7.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter7.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            ' Filter 7's branch goes straight from SavePlace to this decrement, without the
            ' TestModeiCount, TestModeiCount_T and Start_Total resets the other branches make.
            ' Filter07 is therefore created with whatever those three hold: 1, 1 and 0 if the
            ' first tab loop ran this click, or the values left from earlier if the Else path was
            ' taken.
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter07

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            ' Because this branch skipped the three counter resets, whatever Filter07 leaves in
            ' TestModeiCount, TestModeiCount_T and Start_Total stays in place after this exit. It
            ' remains until the next click's first tab loop or filter branch resets them.
            Exit Sub

        ElseIf ChkFilter8.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 8
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck08.Visible = True
            ChkFilter8.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter8.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter08

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter9.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 9
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck09.Visible = True
            ChkFilter9.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter9.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            ' TestModeiCount and TestModeiCount_T restart at 1 and Start_Total at 0. These are the
            ' same values the first tab loop gives them when the count is in range.
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter09
            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter10.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 10
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck10.Visible = True
            ChkFilter10.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter10.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            ' In the two-click example given at filter 3's branch, this is where the field drops
            ' from 2 back to 1 on the second click.
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            ' In that same example, this is the filter object created on the second click, after
            ' box 3 had been cleared by the first.
            Dim Fn As New Filter10

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter11.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 11
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck11.Visible = True
            ChkFilter11.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter11.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter11
            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter12.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 12
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck12.Visible = True
            ChkFilter12.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter12.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter12

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter13.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 13
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck13.Visible = True
            ChkFilter13.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter13.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter13
            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter14.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 14
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck14.Visible = True
            ChkFilter14.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter14.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter14

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter15.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 15
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            ' The tick for filter 15 is PictureBox2, while every other branch shows its own
            ' picCheck control.
            PictureBox2.Visible = True
            ChkFilter15.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter15.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            ' Apart from the tick, this branch matches the others. A check on whether filter 15
            ' has started must look at PictureBox2.
            Dim Fn As New Filter15
            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter16.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 16
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck16.Visible = True
            ChkFilter16.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter16.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter16
            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter17.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 17
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck17.Visible = True
            ChkFilter17.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter17.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            ' With a single box checked, say 17, and the field at 0, the tally gives 1 and this
            ' line returns it to 0. The next click, with no boxes left, tallies 0 and starts
            ' nothing.
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter17

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter18.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 18
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck18.Visible = True
            ChkFilter18.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter18.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter18
            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter19.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 19
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck19.Visible = True
            ChkFilter19.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter19.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter19

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter20.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 20
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck20.Visible = True
            ChkFilter20.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter20.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter20

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub
        ElseIf ChkFilter21.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 21
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck21.Visible = True
            ChkFilter21.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter21.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter21
            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter22.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 22
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck22.Visible = True
            ChkFilter22.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter22.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter22

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub
        ElseIf ChkFilter23.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 23
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck23.Visible = True
            ChkFilter23.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter23.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter23

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub

        ElseIf ChkFilter24.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 24
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck24.Visible = True
            ChkFilter24.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter24.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            ' Filter24 is constructed before the loop below, so each Update_Check_numbers call
            ' inside that loop sees whatever state the constructor leaves.
            Dim Fn As New Filter24
            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                ' Update_Check_numbers runs once for each tab page here, after that page's Enabled
                ' flag is set, so with eight pages it runs eight times. The same method also runs
                ' at the end of form load and in the filter 29 branch.
                Update_Check_numbers()
                _matchKeepOld = 0
            Next
            Exit Sub
        ElseIf ChkFilter25.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 25
            lblFT.Text = 0
            lblFNM.Text = 0
            picCheck25.Visible = True
            ChkFilter25.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter25.Enabled = False
            Fnm = 0
            Ft = 0
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()

            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter25
            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub
        ElseIf ChkFilter26.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 26
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck26.Visible = True
            ChkFilter26.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter26.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter26

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub
        ElseIf ChkFilter27.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 27
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck27.Visible = True
            ChkFilter27.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter27.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter27

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub
        ElseIf ChkFilter28.CheckState = Windows.Forms.CheckState.Checked Then
            _sfn = 28
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck28.Visible = True
            ChkFilter28.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter28.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            Dim Fn As New Filter28

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                _matchKeepOld = 0
            Next
            Exit Sub
        ElseIf ChkFilter29.CheckState = Windows.Forms.CheckState.Checked Then
            ' The filter 29 branch runs the same resets as the others, then adds the closing steps
            ' after its tab loop instead of exiting straight away.
            _sfn = 29
            lblFT.Text = 0
            lblFNM.Text = 0
            Fnm = 0
            Ft = 0
            picCheck29.Visible = True
            ChkFilter29.CheckState = Windows.Forms.CheckState.Unchecked
            ChkFilter29.Enabled = False
            picWait.Visible = True
            ResultsSave = 0
            SavePlace = 0
            TestModeiCount = 1
            TestModeiCount_T = 1
            Start_Total = 0
            ' When this branch runs, box 29 is the only box checked, since every lower box failed
            ' its test. The tally therefore added exactly 1, and this line returns the field to
            ' the value it held before the click.
            _checkFilterCount -= 1
            My.Application.DoEvents()
            tabPBFS.SelectedIndex = 0
            ' Filter29 is created before the tab loop and the closing steps, so those steps run
            ' only after its constructor has returned.
            Dim Fn As New Filter29

            For p = 0 To tabPBFS.TabPages.Count - 1
                Dim oneTabPage As TabPage = tabPBFS.TabPages(p)
                oneTabPage.Enabled = False
                If oneTabPage.Name = "tabMain" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabFilters" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabCheck_Results" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabUpdate" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabSetings" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabStats" Then oneTabPage.Enabled = True
                If oneTabPage.Name = "tabAbout" Then oneTabPage.Enabled = True
                oneTabPage = Nothing
                ' _matchKeepOld is therefore 0 when Update_Check_numbers runs below, provided the
                ' tab control has pages.
                _matchKeepOld = 0
            Next
            ' Only the filter 29 branch reaches these lines, because every other branch ends in
            ' Exit Sub before it. The check numbers are refreshed and result viewing is enabled
            ' right after Filter29 is created. That happens only when box 29 is the first box
            ' still checked.
            tabPBFS.SelectedIndex = 0
            Update_Check_numbers()
            ' These enables apply whichever branch the caption test took, so after filter 29 both
            ' result controls are usable even if the non-idle branch had left them off. cmdStartm
            ' keeps the state that test gave it.
            cmbViewResults.Enabled = True
            btnViewResults.Enabled = True
            ' This is the only branch with a DoEvents after its filter object is built. It lets
            ' the refreshed check numbers and the re-enabled controls paint before the handler
            ' ends.
            My.Application.DoEvents()
        End If

    End Sub

End Class
