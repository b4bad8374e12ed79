''' <summary>
''' Runs Form1's shortening against the local proxy server from stubs/, which answers for every
''' shortener. A run is started by the button or by Enter, and Shorten waits until the status reads
''' Done before reading the list. The tests check one link per shortener sorted by length, an error
''' entry per shortener for an empty field, that Stop ends a run whose request is waiting, and that
''' the update check offers only a newer version and opens the download page on Yes.
''' </summary>
<Collection("MURLS")>
Public Class ShortenTests

    ''' <summary>
    ''' Types strURL, starts a run with actStart and returns the list once the run has ended Done.
    ''' </summary>
    Private Function Shorten(ByVal strURL As String, ByVal actStart As Action) As String()
        ' Typing and starting happen in one UI step, so the run reads the URL just set.
        OnUI(Sub()
                 Main.txtURL.Text = strURL
                 actStart()
             End Sub)
        ' A run has ended when the button reads Shorten URL again and the status is Done; WaitFor
        ' polls this for up to 20 seconds.
        Assert.True(WaitFor(Function() OnUI(Function() Main.btnShortenURL.Text = "Shorten URL" And Main.lblStatus.Text = "Done")))
        ' Value at Maximum shows that every enabled shortener was counted off.
        Assert.Equal(OnUI(Function() Main.pgsProgressBar.Maximum), OnUI(Function() Main.pgsProgressBar.Value))
        Return OnUI(Function() Main.lstShortenedURLs.Items.Cast(Of String).ToArray())
    End Function

    <Fact>
    Public Sub ShortenURL_ListsALinkFromEachShortener_SortedByLength()
        Dim aryNames() As String = OnUI(Function() Main.URLShorteners.Select(Function(s) s.strShortenerURL).ToArray())
        Dim aryFirst() As String = Shorten("http://example.com/a/long/path?with=query&and=more", Sub() Main.btnShortenURL.PerformClick())
        Assert.Equal(aryNames.OrderBy(Function(s) s), aryFirst.Select(Function(u) u.Split("/"c)(2)).OrderBy(Function(s) s))
        Assert.All(aryFirst, Sub(u) Assert.Matches("^http://[^/]+/\w+$", u))
        Assert.Equal(aryFirst.OrderBy(Function(u) u.Length), aryFirst)

        ' Enter in the URL box starts a run too; another long URL gets other codes.
        Dim arySecond() As String = Shorten("https://example.org/", Sub() Raise(Main.txtURL, "OnKeyDown", New KeyEventArgs(Keys.Enter)))
        Assert.Equal(31, arySecond.Length)
        ' The server keys its codes by shortener and long URL and counts up for each new pair, so
        ' the second URL shares no link with the first.
        Assert.Empty(aryFirst.Intersect(arySecond))
    End Sub

    <Fact>
    Public Sub ShortenURL_WithAnEmptyField_ListsAnErrorForEachShortener()
        Dim aryNames() As String = OnUI(Function() Main.URLShorteners.Select(Function(s) s.strShortenerURL & ": Error").ToArray())
        ' Each shortener gives one entry: its name followed by Error.
        Assert.Equal(aryNames.OrderBy(Function(s) s), Shorten("", Sub() Main.btnShortenURL.PerformClick()).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub Stop_EndsTheRun()
        ' A server that never answers keeps the run at its first shortener.
        Dim lsnSilent As New Sockets.TcpListener(IPAddress.Loopback, 0)
        ' This listener never accepts, so a request sent to it waits with no answer.
        lsnSilent.Start()
        Dim prxOld As IWebProxy = WebRequest.DefaultWebProxy
        ' Requests now go to the silent listener instead of the proxy server until the Finally
        ' puts the old proxy back.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", CType(lsnSilent.LocalEndpoint, IPEndPoint).Port)
        Try
            OnUI(Sub()
                     Main.txtURL.Text = "http://example.com/"
                     Main.btnShortenURL.PerformClick()
                 End Sub)
            ' ad.ag is the first shortener, so the run waits there.
            Assert.True(WaitFor(Function() OnUI(Function() Main.lblStatus.Text = "Retrieving URL from ad.ag")))
            Assert.Equal("Stop", OnUI(Function() Main.btnShortenURL.Text))
            ' Stop once the request waits for its answer.
            Assert.True(WaitFor(Function() lsnSilent.Pending()))
            ' While a run goes, the button reads Stop and a click ends the run; the Pending wait
            ' above ensures the request's connection is already queued, so the stop meets a
            ' request in flight.
            OnUI(Sub() Main.btnShortenURL.PerformClick())
            ' A second lets the stop finish before its results are checked.
            Thread.Sleep(1000)
            Assert.Equal({"Stopped", "Shorten URL"}, OnUI(Function() New String() {Main.lblStatus.Text, Main.btnShortenURL.Text}))
            Assert.Empty(OnUI(Function() Main.lstShortenedURLs.Items))
            Assert.False(OnUI(Function() Main.pgsProgressBar.Visible))

            ' Only the abort may leave ShortenURL, as it ends the worker quietly; any other exception
            ' ends the program. Under Mono the test host outlives that and raises no
            ' UnhandledException, so a thread of the test's own catches what leaves.
            lsnSilent.AcceptTcpClient()
            ' Accepting the queued connection above empties the queue, so the Pending wait below
            ' sees only the worker's own request, made by calling the first shortener's ShortenURL
            ' directly.
            Dim shrFirst As Form1.URLShortener = OnUI(Function() Main.URLShorteners(0))
            Dim excLeaving As Exception = Nothing
            Dim thrdWorker As New Thread(Sub()
                                             Try
                                                 shrFirst.ShortenURL("http://example.com/")
                                             Catch ex As Exception
                                                 excLeaving = ex
                                             End Try
                                         End Sub)
            thrdWorker.Start()
            Assert.True(WaitFor(Function() lsnSilent.Pending()))
            ' Aborting while the request waits must let only the ThreadAbortException leave
            ' ShortenURL.
            thrdWorker.Abort()
            thrdWorker.Join()
            Assert.IsType(Of ThreadAbortException)(excLeaving)
        Finally
            ' Restores the proxy for later tests and stops the listener.
            WebRequest.DefaultWebProxy = prxOld
            lsnSilent.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub CheckForUpdates_OffersANewerVersion_Only_AndYesOpensTheDownloadPage()
        ' The run's proxy server reports 2.4.1, the same version as the program, so no update is
        ' offered.
        OnUI(Sub() Main.mnuCheckForUpdates.PerformClick())
        Assert.Equal("No Updates Found: There are no updates available.", AnswerMessageBox())

        ' A recording xdg-open, first on the PATH, stands in for the desktop's opener.
        Dim strBin As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Dim strOpened As String = IO.Path.Combine(strBin, "opened")
        ' The script writes its arguments to a temporary file and then renames it, so the file the
        ' test waits for is never read half written.
        IO.File.WriteAllText(IO.Path.Combine(strBin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > ""$0.tmp"" && mv ""$0.tmp"" """ & strOpened & """" & vbLf)
        Process.Start("chmod", "+x " & strBin & "/xdg-open").WaitForExit()
        Dim strPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting the directory first on PATH makes a call to xdg-open find this script.
        Environment.SetEnvironmentVariable("PATH", strBin & IO.Path.PathSeparator & strPath)
        Dim prxOld As IWebProxy = WebRequest.DefaultWebProxy
        ' A second server, reporting 2.5.0, which is newer than 2.4.1, now answers the update
        ' check.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", StartStandIn("2.5.0"))
        Try
            OnUI(Sub() Main.mnuCheckForUpdates.PerformClick())
            Assert.Equal("Update Available: A new version of MURLS is available, would you like to visit the download page now?", AnswerMessageBox(strButton:="Yes"))
            ' Yes closes the only box; no further box may open within two seconds.
            Assert.Null(AnswerMessageBox(2000))
            Assert.Equal("http://updates.example/murls/downloads", WaitFor(Function() If(IO.File.Exists(strOpened), IO.File.ReadAllText(strOpened).Trim(), Nothing)))
        Finally
            ' Restores the proxy and PATH so later tests see the run's own settings.
            WebRequest.DefaultWebProxy = prxOld
            Environment.SetEnvironmentVariable("PATH", strPath)
        End Try
    End Sub
End Class
