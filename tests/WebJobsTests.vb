''' <summary>
''' Update PB Numbers and Update Database, each against the DrawSite stand-in (stubs/DrawSite) that
''' the test starts on a free local port, with the program's site addresses pointed at it.
''' </summary>
Public Class WebJobsTests
    Implements IDisposable

    Private ReadOnly Site As Process
    Private ReadOnly SavedAddresses As String()

    Public Sub New()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()

        Dim start As New ProcessStartInfo("mono", String.Format("""{0}"" {1}", IO.Path.Combine(My.Application.Info.DirectoryPath, "DrawSite.exe"), port))
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        Site = Process.Start(start)
        ' The stand-in writes its one line once it listens.
        Assert.StartsWith("DrawSite listening", Site.StandardOutput.ReadLine())

        Dim settings = Global.EvriDor.My.MySettings.Default
        SavedAddresses = {settings.LotteryUsaAddress, settings.PortalSevenAddress}
        settings.Item("LotteryUsaAddress") = String.Format("http://127.0.0.1:{0}/mega-millions/", port)
        settings.Item("PortalSevenAddress") = String.Format("http://127.0.0.1:{0}/lottery/megamillions_winning_numbers.jsp?viewType=2&timeRange=5", port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim settings = Global.EvriDor.My.MySettings.Default
        settings.Item("LotteryUsaAddress") = SavedAddresses(0)
        settings.Item("PortalSevenAddress") = SavedAddresses(1)
        Site.Kill()
        Site.WaitForExit()
    End Sub

    ''' <summary>
    ''' The labels show the site's latest draw, the newest one in stubs/DrawSite/draws.txt; pressed
    ''' twice more, with a newer draw put first there in between, they show that one.
    ''' </summary>
    <Fact>
    Public Sub UpdatePBNumbersShowsTheLatestDraw()
        ' The stand-in reads draws.txt beside it (here, beside the tests) again for every page.
        Keeping({"../draws.txt"},
                Sub()
                    Ui.Run(Sub()
                               Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                               Dim shown = Function() {f.lblWb1.Text, f.lblWb2.Text, f.lblWb3.Text, f.lblWb4.Text, f.lblWb5.Text, f.lblPb.Text, f.lblPp.Text, f.lblDd.Text, f.lblNext_Drawing.Text, f.Label11.Text}
                               f.BtnUpdatePB_Numbers_Click(f.btnUpdatePB_Numbers, EventArgs.Empty)
                               Assert.Equal({"7", "10", "20", "42", "51", "18", "2", "12/11/2026", "Next Drawing: Tuesday", "$123,000,000"}, shown())
                               Assert.DoesNotContain("(Retrieving Numbers)", f.Label8.Text)

                               f.BtnUpdatePB_Numbers_Click(f.btnUpdatePB_Numbers, EventArgs.Empty)
                               File.WriteAllLines(Ui.Db("../draws.txt"), {"2026-12-15 05 14 33 69 70 07 3 $130,000,000 Friday"}.Concat(File.ReadAllLines(Ui.Db("../draws.txt"))))
                               f.BtnUpdatePB_Numbers_Click(f.btnUpdatePB_Numbers, EventArgs.Empty)
                               Assert.Equal({"5", "14", "33", "69", "70", "7", "3", "12/15/2026", "Next Drawing: Friday", "$130,000,000"}, shown())
                           End Sub)
                End Sub)
    End Sub

    ''' <summary>
    ''' The three history files are rebuilt from the sites' 120 draws, newest first, each history
    ''' line with its date and Megaplier, and the closing question is answered No by a timer. The
    ''' files are put back as they were afterwards.
    ''' </summary>
    <Fact>
    Public Sub UpdateDatabaseRewritesTheHistoryFiles()
        Dim names = {"MM_Drawings_Compare.txt", "MM_Drawings_Compare_Top.txt", "Filters/Smart_List--(Test).txt", "Updated_Database.txt"}
        Keeping(names,
                Sub()
                    Dim question As String = Nothing
                    Ui.Run(Sub()
                               Dim answer As New Timer With {.Interval = 100}
                               AddHandler answer.Tick, Sub()
                                                           ' Under Mono the message box is an open modal form.
                                                           Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal)
                                                           If box IsNot Nothing Then
                                                               question = box.Text
                                                               box.DialogResult = DialogResult.No
                                                           End If
                                                       End Sub
                               answer.Start()
                               ' The handler is private and PerformClick does nothing while the form is hidden.
                               Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                               CallHandler(f, "CmdUpdateDB_Click", f.cmdUpdateDB)
                               answer.Stop()
                           End Sub)
                    Assert.Equal("Restart", question)

                    Dim history = File.ReadAllLines(Ui.Db("MM_Drawings_Compare.txt"))
                    Assert.Equal(120, history.Length)
                    Assert.Equal("07 10 20 42 51 18 2026-12-11 Megaplier: x2", history(0))
                    Assert.Equal("05 08 28 47 65 03 2026-12-08 Megaplier: x5", history(1))
                    Assert.StartsWith("11 22 27 40 54 23 2025-10-21", history(119))
                    Assert.Equal(history.Skip(1), File.ReadAllLines(Ui.Db("MM_Drawings_Compare_Top.txt")))
                    Assert.Equal(history.Select(Function(l) l.Substring(0, 17)), File.ReadAllLines(Ui.Db("Filters/Smart_List--(Test).txt")))
                End Sub)
    End Sub

    ''' <summary>
    ''' With the draw site unreachable (its address on a closed port), Update Database and Update
    ''' Latest Numbers each stop with a failure message and the wait picture hidden, and the history
    ''' files stay as they were.
    ''' </summary>
    <Fact>
    Public Sub UpdatesWithTheSiteUnreachableFailAndKeepTheHistoryFiles()
        Dim names = {"MM_Drawings_Compare.txt", "MM_Drawings_Compare_Top.txt", "Filters/Smart_List--(Test).txt"}
        Keeping(names,
                Sub()
                    Dim before = names.Select(Function(n) File.ReadAllText(Ui.Db(n))).ToArray()
                    Global.EvriDor.My.MySettings.Default.Item("LotteryUsaAddress") = "http://127.0.0.1:1/mega-millions/"
                    Ui.Run(Sub()
                               Dim f = EvriDor.My.MyProject.Forms.frmSYDEDEX
                               f.Show()
                               CallHandler(f, "CmdUpdateDB_Click", f.cmdUpdateDB)
                               Assert.StartsWith("Update Failed...", f.Label8.Text)
                               Assert.False(f.picUpdateWait.Visible)
                               f.Label8.Text = ""
                               f.BtnUpdatePB_Numbers_Click(f.btnUpdatePB_Numbers, EventArgs.Empty)
                               Assert.StartsWith("Update Failed...", f.Label8.Text)
                               Assert.False(f.picUpdateWait.Visible)
                           End Sub)
                    Assert.Equal(before, names.Select(Function(n) If(File.Exists(Ui.Db(n)), File.ReadAllText(Ui.Db(n)), Nothing)))
                End Sub)
    End Sub

    ''' <summary>StripTags leaves the text of a page line without its tags.</summary>
    <Fact>
    Public Sub StripTagsLeavesTheTextOfAPageLine()
        Ui.Run(Sub() Assert.Equal("Megaplier: x2", CStr(StripTags("<li class=""c-result__multiplier"">Megaplier: <b>x2</b></li>"))))
    End Sub

End Class
