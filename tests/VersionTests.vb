Imports System.Reflection
Imports System.Xml.Serialization

''' <summary>
''' Version check against the version server stand-in, python3's http.server, started here
''' on 127.0.0.1 and a free port of its own, serving version files written by the test.
''' </summary>
Public Class VersionTests

    <Fact>
    Public Sub VersionCheckOffersOnlyANewerVersionAndReportsAFailedDownload()
        ' A GUID in the folder name keeps parallel or repeated runs apart, and the Finally block
        ' deletes the folder with everything the test wrote into it.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "stsuku_version_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        ' Binding to port 0 lets the OS choose a free port; the listener is stopped again right
        ' away so python3 can bind that same port.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port = DirectCast(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Dim server = Process.Start(New ProcessStartInfo("python3", $"-m http.server --bind 127.0.0.1 --directory ""{dir}"" {port}") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        ' These are the shared default settings, so both changed values are saved here and
        ' restored in Finally.
        Dim settings = Global.draritro.stsuku.My.MySettings.Default
        Dim url = settings.VersionURL, versionCheck = settings.VersionCheck
        Try
            Ui.Run(Sub()
                       ' The startup version check setting is turned off before the form is
                       ' created and restored afterwards.
                       settings.VersionCheck = False
                       ' The server must accept connections before any check runs, or the first
                       ' download could fail for reasons unrelated to the version.
                       WaitForServer(port)
                       Dim form = Ui.StartMainForm()
                       Dim current = form.Version.VerNum
                       ' Numbers are relative to the form's own version, so if VerNum is 5 the
                       ' files hold 6, 5 and 4.
                       For Each f In {("newer", current + 1), ("equal", current), ("older", current - 1)}
                           Using s = IO.File.Create(IO.Path.Combine(dir, f.Item1 & ".xml"))
                               Dim writer As New XmlSerializer(GetType(draritro.cmnlib.Version))
                               ' The first and fourth arguments are the texts the dialog
                               ' assertions look for further down.
                               writer.Serialize(s, New draritro.cmnlib.Version("9.9 (test)", f.Item2, "", "テスト用の変更"))
                           End Using
                       Next
                       ' Points the URL at one file, clicks the menu item and pumps until the
                       ' download finishes. The result of Ui.Answer is joined with "/" so each
                       ' Assert.Contains searches one string.
                       Dim check = Function(file As String, answer As DialogResult)
                                       settings.VersionURL = $"http://127.0.0.1:{port}/{file}"
                                       Return String.Join("/", Ui.Answer(Sub()
                                                                             form.tmiCheckVersion.PerformClick()
                                                                             Pump(form)
                                                                         End Sub, answer))
                                   End Function
                       Dim newer = check("newer.xml", DialogResult.No)
                       Assert.Contains("最新バージョンが利用できます。", newer)
                       Assert.Contains("最新のバージョン： 9.9 (test)", newer)
                       Assert.Contains("≪主な変更内容≫テスト用の変更", newer)
                       ' Only the higher number gets the new-version text. Equal and older both
                       ' get the up-to-date text.
                       Assert.Contains("現在、最新のバージョンを利用しています。", check("equal.xml", DialogResult.OK))
                       Assert.Contains("現在、最新のバージョンを利用しています。", check("older.xml", DialogResult.OK))
                       ' missing.xml was never written, so the server cannot deliver it and the
                       ' failure text is expected.
                       Assert.Contains("最新バージョンの情報をダウンロードできませんでした。", check("missing.xml", DialogResult.OK))
                       ' The check at startup (MainForm_Load's VersionCheck(True)) says nothing for an equal
                       ' version or a failed download.
                       For Each file In {"equal.xml", "missing.xml"}
                           settings.VersionURL = $"http://127.0.0.1:{port}/{file}"
                           Assert.Empty(Ui.Answer(Sub()
                                                      ' VersionCheck is non-public, so it is called
                                                      ' through reflection with True, the same argument
                                                      ' the startup path uses; Assert.Empty expects no
                                                      ' dialog at all.
                                                      GetType(MainForm).GetMethod("VersionCheck", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {True})
                                                      Pump(form)
                                                  End Sub, DialogResult.OK))
                       Next
                       form.Close()
                   End Sub)
        Finally
            settings.VersionURL = url
            settings.VersionCheck = versionCheck
            server.Kill()
            server.WaitForExit()
            IO.Directory.Delete(dir, True)
            ' Removes version_stsuku.xml under CommonApplicationData so a later run does not start
            ' with it.
            IO.File.Delete(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "stsuku", "version_stsuku.xml"))
        End Try
    End Sub

    ''' <summary>
    ''' Help and purchase links reach the browser stand-in, put on PATH by stubs/browser/install
    ''' as the README's start command does; the purchase links show in the normal edition.
    ''' </summary>
    <Fact>
    Public Sub LinksOpenTheirUrlsInTheBrowser()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "stsuku_browser_" & Guid.NewGuid().ToString("N"))
        Dim log = IO.Path.Combine(dir, "opened.log")
        ' Goes four levels up from the test binaries' folder to reach stubs/browser/install.
        Dim install = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "browser", "install"))
        Process.Start(New ProcessStartInfo(install, $"""{dir}""") With {.UseShellExecute = False, .RedirectStandardOutput = True}).WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        ' Uses ":" as the separator, the Unix PATH form, so the installed browser script in dir is
        ' found first.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & path)
        Environment.SetEnvironmentVariable("STSUKU_BROWSER_LOG", log)
        Dim settings = Global.draritro.stsuku.My.MySettings.Default
        ' FreeVersion is saved before the upgrade click, which is answered Yes then OK, and
        ' restored in Finally.
        Dim free = settings.FreeVersion
        Try
            Ui.Run(Sub()
                       Dim form = Ui.StartMainForm()
                       Ui.Answer(Sub() form.btnUpgrade.PerformClick(), DialogResult.Yes, DialogResult.OK)
                       ' Six items, one URL each, which matches the six log lines awaited below.
                       For Each item In {form.ToolStripMenuItem7, form.ToolStripMenuItem5, form.印刷機能ToolStripMenuItem, form.傾き補正ToolStripMenuItem, form.ダブルプリントToolStripMenuItem, form.tmiLink}
                           item.PerformClick()
                       Next
                       form.Close()
                   End Sub)
            Dim limit = DateTime.Now.AddSeconds(10)
            ' The browser runs as a separate process, so its log lines can arrive after the form
            ' has closed; this waits for six lines or 10 seconds.
            Do Until (IO.File.Exists(log) AndAlso IO.File.ReadAllLines(log).Length >= 6) OrElse DateTime.Now > limit
                Threading.Thread.Sleep(50)
            Loop
            Dim expected = {settings.ManualURL, settings.SupportURL, settings.PrintURL, settings.TiltURL, settings.MultiURL, settings.VectorURL}
            ' Both sides are sorted because the launches may finish in any order.
            Assert.Equal(expected.OrderBy(Function(u) u), IO.File.ReadAllLines(log).OrderBy(Function(u) u))
        Finally
            settings.FreeVersion = free
            Environment.SetEnvironmentVariable("PATH", path)
            Environment.SetEnvironmentVariable("STSUKU_BROWSER_LOG", Nothing)
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>
    ''' Retries the connection every 100 ms. After 10 seconds the When filter no longer matches, so
    ''' the SocketException propagates and fails the test.
    ''' </summary>
    Private Shared Sub WaitForServer(port As Integer)
        Dim limit = DateTime.Now.AddSeconds(10)
        Do
            Try
                Using client As New Net.Sockets.TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch ex As Net.Sockets.SocketException When DateTime.Now < limit
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>Pumps messages until the download the form started has completed (its timer stops), at most 15 seconds.</summary>
    Private Shared Sub Pump(form As MainForm)
        ' timer is a non-public property read through reflection; it stays enabled while the
        ' form's download runs.
        Dim timer = DirectCast(GetType(MainForm).GetProperty("timer", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), Windows.Forms.Timer)
        Dim limit = DateTime.Now.AddSeconds(15)
        Do While timer.Enabled AndAlso DateTime.Now < limit
            ' Runs on the UI thread, so DoEvents is needed to let the form's timer and dialogs
            ' make progress.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Class
