' Stand-in for the draw results sites (lotteryusa.com, portalseven.com) and the connection check address: serves their pages on 127.0.0.1 from draws.txt.
Module DrawSite

    ''' <summary>One line of draws.txt.</summary>
    Private Class Draw
        Public Day As Date
        Public Balls(4) As Integer
        Public Megaball As Integer
        Public Megaplier As Integer
        Public Jackpot As String
        Public NextDraw As String
    End Class

    ''' <summary>
    ''' Usage: DrawSite.exe port. Answers one request at a time until the process is ended; the data
    ''' file is read again for every page, so an edited draws.txt shows at the next request.
    ''' </summary>
    Sub Main(args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", CInt(args(0))))
        listener.Start()
        Console.WriteLine("DrawSite listening on {0}", listener.Prefixes(0))

        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim page As String = Nothing
            Select Case context.Request.Url.AbsolutePath
                Case "/"
                    page = "<html><body>DrawSite</body></html>" & vbLf
                Case "/mega-millions/"
                    Dim draws As List(Of Draw) = ReadDraws()
                    page = LotteryUsaPage(draws.GetRange(0, 1), draws(0).NextDraw)
                Case "/mega-millions/year"
                    page = LotteryUsaPage(ReadDraws(), Nothing)
                Case "/lottery/megamillions_winning_numbers.jsp"
                    page = PortalSevenPage(ReadDraws())
            End Select

            If page Is Nothing Then
                context.Response.StatusCode = 404
                page = "Not found" & vbLf
            End If
            Dim body As Byte() = Encoding.UTF8.GetBytes(page)
            context.Response.ContentType = "text/html; charset=utf-8"
            context.Response.ContentLength64 = body.Length
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Reads draws.txt, newest draw first. Each line: yyyy-MM-dd, five white balls, Megaball,
    ''' Megaplier, jackpot, next draw day, separated by spaces. Blank lines and lines starting with
    ''' # are skipped.
    ''' </summary>
    Private Function ReadDraws() As List(Of Draw)
        Dim draws As New List(Of Draw)
        For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "draws.txt"))
            If line.Trim() = "" OrElse line.StartsWith("#") Then Continue For
            Dim f As String() = line.Split(New Char() {" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
            Dim d As New Draw
            d.Day = Date.ParseExact(f(0), "yyyy-MM-dd", CultureInfo.InvariantCulture)
            For b = 0 To 4
                d.Balls(b) = CInt(f(b + 1))
            Next
            d.Megaball = CInt(f(6))
            d.Megaplier = CInt(f(7))
            d.Jackpot = f(8)
            d.NextDraw = f(9)
            draws.Add(d)
        Next
        Return draws
    End Function

    ''' <summary>
    ''' A lotteryusa.com style page: a result card per draw, one element to a line and each ball's
    ''' value on the line after its opening tag, then the next drawing card when nextDraw is given.
    ''' </summary>
    Private Function LotteryUsaPage(draws As List(Of Draw), nextDraw As String) As String
        Dim sb As New StringBuilder()
        sb.Append("<!DOCTYPE html>" & vbLf & "<html>" & vbLf & "<head><title>Mega Millions</title></head>" & vbLf & "<body>" & vbLf)
        For Each d As Draw In draws
            sb.Append("<section class=""c-result-card"">" & vbLf)
            sb.Append("  <h2 class=""c-result-card__header"">" & vbLf)
            sb.AppendFormat("    <time class=""c-result-card__title"" datetime=""{0}"">{1}</time>" & vbLf,
                            d.Day.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), d.Day.ToString("M/d/yyyy", CultureInfo.InvariantCulture))
            sb.Append("  </h2>" & vbLf & "  <ul class=""c-result"">" & vbLf)
            For Each ball As Integer In d.Balls
                sb.AppendFormat("    <li class=""c-ball c-ball--default c-result__item"">" & vbLf & "      {0}" & vbLf & "    </li>" & vbLf, ball)
            Next
            sb.AppendFormat("    <li class=""c-ball c-ball--gold c-result__item"">" & vbLf & "      {0}" & vbLf & "    </li>" & vbLf, d.Megaball)
            sb.AppendFormat("    <li class=""c-result__multiplier"">Megaplier: x{0}</li>" & vbLf, d.Megaplier)
            sb.Append("  </ul>" & vbLf & "  <dl class=""c-result-card__prize"">" & vbLf & "    <dt>Jackpot</dt>" & vbLf)
            sb.AppendFormat("    <dd class=""c-result-card__prize-value"">{0}</dd>" & vbLf, d.Jackpot)
            sb.Append("  </dl>" & vbLf & "</section>" & vbLf)
        Next
        If nextDraw IsNot Nothing Then
            sb.Append("<section class=""c-next-draw-card"">" & vbLf & "  <h2>Next Drawing</h2>" & vbLf)
            sb.AppendFormat("  <span class=""c-next-draw-card__dow"">{0}</span>" & vbLf, nextDraw)
            sb.Append("</section>" & vbLf)
        End If
        sb.Append("</body>" & vbLf & "</html>" & vbLf)
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' A portalseven.com style table: a row per draw with the date, five cells for the white balls
    ''' and the Megaball's button cell, which ends in a space and a tab, then the Megaplier.
    ''' </summary>
    Private Function PortalSevenPage(draws As List(Of Draw)) As String
        Dim sb As New StringBuilder()
        sb.Append("<!DOCTYPE html>" & vbLf & "<html>" & vbLf & "<head><title>Mega Millions Winning Numbers</title></head>" & vbLf & "<body>" & vbLf)
        sb.Append("<TABLE class=""table table-striped"">" & vbLf)
        sb.Append("<TR><TH>Draw Date</TH><TH COLSPAN=""5"">Winning Numbers</TH><TH>Mega Ball</TH><TH>Megaplier</TH></TR>" & vbLf)
        For Each d As Draw In draws
            sb.Append("<TR>" & vbLf)
            sb.AppendFormat("<TD>{0}</TD>" & vbLf, d.Day.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture))
            For Each ball As Integer In d.Balls
                sb.AppendFormat("<TD><b>{0}</b></TD>" & vbLf, ball)
            Next
            sb.AppendFormat("<TD><button type=""button"" class=""btn btn-danger btn-sm""><b>{0}</b></button></TD> " & vbTab & vbLf, d.Megaball)
            sb.AppendFormat("<TD>{0}x</TD>" & vbLf, d.Megaplier)
            sb.Append("</TR>" & vbLf)
        Next
        sb.Append("</TABLE>" & vbLf & "</body>" & vbLf & "</html>" & vbLf)
        Return sb.ToString()
    End Function

End Module
