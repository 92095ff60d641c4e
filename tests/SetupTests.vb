''' <summary>
''' Exercises MainMenu's setup button end to end against the ClubSite server on the loopback,
''' checking the files left in the data folder, the settings saved in the registry and the messages
''' shown on mistakes. A shared field starts the server once for the class on a background thread,
''' and the constructor gives every test its own empty temporary working folder. NewForm fills the
''' form and points it at the local site, ClickSetup presses the button while a timer counts and
''' closes each message box, and AssertFetchedAndClosed checks what a finished setup leaves behind.
''' </summary>
Public Class SetupTests
    ''' <summary>
    ''' Shared, so the initialiser runs once and a single listener serves every test in the class.
    ''' </summary>
    Private Shared ReadOnly _siteUrl As String = StartSite()
    Private ReadOnly _dataFolder As String

    Private Shared Function StartSite() As String
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        ' A background thread, so the endless Serve loop doesn't keep the test process alive after
        ' the last test.
        Dim thread As New Threading.Thread(Sub() ClubSite.Serve(listener)) With {.IsBackground = True}
        thread.Start()
        Return "http://127.0.0.1:" & CType(listener.LocalEndpoint, Net.IPEndPoint).Port & "/Logger2Data/"
    End Function

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test gets a fresh random working folder
    ''' and data folder path.
    ''' </summary>
    Public Sub New()
        ' under Mono the program's C:\ folders lie below the working folder
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        ' GetFullPath resolves the path against the current folder wherever it isn't rooted, so it
        ' has to come after the folder change above.
        _dataFolder = IO.Path.GetFullPath("C:/RoadRunner Logger Data")
    End Sub

    Private Function NewForm(myCall As String, teamCall As String, upgrade As Boolean) As MainMenu
        ' _url is set before Show, so the setup fetches from the local server rather than from the
        ' form's own address.
        Dim form As New MainMenu With {._url = _siteUrl}
        form.Show()
        form.Controls("textBoxMyCall").Text = myCall
        form.Controls("textBoxTeamCall").Text = teamCall
        ' Checked selects the upgrade path, which expects Logger 1 databases in C:/Logger Data.
        DirectCast(form.Controls("CheckBoxUpgrade"), CheckBox).Checked = upgrade
        Return form
    End Function

    ' Clicks the setup button and returns how many message boxes it showed (each is closed)
    Private Shared Function ClickSetup(form As MainMenu) As Integer
        Dim boxes As Integer = 0
        ' PerformClick runs the setup on this thread, and a message box it shows runs a modal loop
        ' that still dispatches this timer, so every 100 ms each open form other than MainMenu is
        ' counted and closed, letting the click return.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) TypeOf f IsNot MainMenu).ToList()
                                       boxes += 1
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
        Try
            DirectCast(form.Controls("buttonSetup"), Button).PerformClick()
        Finally
            ' Disposed in Finally so that a late tick can't close forms in later tests, even when
            ' the click throws.
            timer.Dispose()
        End Try
        Return boxes
    End Function

    Private Sub AssertFetchedAndClosed(form As MainMenu, ParamArray files() As String)
        ' Each test's own files are checked along with the six that every finished setup must
        ' leave in the data folder.
        For Each name In files.Concat({"PELTALIN County Hunters - Common.mdb", "FLGUSA02.ICO", "Cannot Parse.WAV", "BigBen.wav", "LongBigBen.wav", "UpdateRoadRunnerLogger.exe"})
            Assert.True(IO.File.Exists(IO.Path.Combine(_dataFolder, name)), name)
        Next
        ' No file matching *.x may be left behind, and a finished setup must have disposed the
        ' form.
        Assert.Empty(IO.Directory.GetFiles(_dataFolder, "*.x"))
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub NewInstallSavesTheCallsAndFetchesEverything()
        Using form = NewForm("N4XYZ", "W5AB", False)
            ' Zero boxes means the setup ended without any message; the database carrying the
            ' primary call must also be present.
            Assert.Equal(0, ClickSetup(form))
            AssertFetchedAndClosed(form, "PELTALIN County Hunter - N4XYZ.mdb")
        End Using
        Dim registry As New clsRegistry
        ' The root folder is expected exactly as this string, with forward slashes and a trailing
        ' slash, whatever GetFullPath resolved for the test.
        Assert.Equal("C:/RoadRunner Logger Data/", registry.GetRegistryStartup("Root Folder", ""))
        Assert.Equal("N4XYZ", registry.GetRegistryStartup("Primary Call", ""))
        Assert.Equal("W5AB", registry.GetRegistryStartup("Secondary Call", ""))
        ' A non-empty team call gives Yes, while the upgrade test, which has an empty one, expects
        ' No.
        Assert.Equal("Yes", registry.GetRegistryStartup("Team Operation", ""))
        For Each subFolder In {"Log Backups", "Top Lists", "ADIF Import Files", "ADIF OutPut Files", "Output Logs", "Printer Files"}
            Assert.True(IO.Directory.Exists(IO.Path.Combine(_dataFolder, subFolder)), subFolder)
        Next
    End Sub

    <Fact>
    Public Sub TheClubSiteIsReachedOverTls()
        ' a proxy on the way to the site's own address sees a CONNECT, not the file asked for
        Dim proxy As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        proxy.Start()
        ' Only the first line the proxy receives is read before the connection closes, so the
        ' setup's fetch fails and shows the one message counted below.
        Dim firstLine = Threading.Tasks.Task.Run(Function()
                                                     Using client = proxy.AcceptTcpClient()
                                                         Return New IO.StreamReader(client.GetStream()).ReadLine()
                                                     End Using
                                                 End Function)
        Dim defaultProxy = Net.WebRequest.DefaultWebProxy
        ' The process-wide default proxy is swapped for this listener and restored in Finally, so
        ' that later tests reach the site directly.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", CType(proxy.LocalEndpoint, Net.IPEndPoint).Port)
        Try
            Using form = NewForm("N4XYZ", "", False)
                ' A fresh MainMenu's default _url replaces the local one, so the request goes to
                ' the https club address and reaches the proxy as a CONNECT.
                form._url = New MainMenu()._url
                Assert.Equal(1, ClickSetup(form))
            End Using
        Finally
            Net.WebRequest.DefaultWebProxy = defaultProxy
            proxy.Stop()
        End Try
        ' Result waits for the proxy task; the request line must ask to tunnel to the club host on
        ' port 443.
        Assert.StartsWith("CONNECT www.clubsite.example:443 ", firstLine.Result)
    End Sub

    <Fact>
    Public Sub UpgradeCopiesTheLogger1Databases()
        ' Logger 1 databases with known contents, so the copies in the data folder can be told
        ' apart from fetched files.
        IO.Directory.CreateDirectory("C:/Logger Data")
        IO.File.WriteAllText("C:/Logger Data/County Hunters - Common.mdb", "common")
        IO.File.WriteAllText("C:/Logger Data/County Hunter - N4XYZ.mdb", "mine")
        Using form = NewForm("N4XYZ", "", True)
            Assert.Equal(0, ClickSetup(form))
            AssertFetchedAndClosed(form)
        End Using
        Assert.Equal("No", New clsRegistry().GetRegistryStartup("Team Operation", ""))
        ' The contents show that both files were copied and renamed with the PELTALIN prefix
        ' rather than fetched.
        Assert.Equal("common", IO.File.ReadAllText(IO.Path.Combine(_dataFolder, "PELTALIN County Hunters - Common.mdb")))
        Assert.Equal("mine", IO.File.ReadAllText(IO.Path.Combine(_dataFolder, "PELTALIN County Hunter - N4XYZ.mdb")))
    End Sub

    <Fact>
    Public Sub MistakesShowAMessageAndOfferToTryAgain()
        Dim registry As New clsRegistry
        ' A call saved beforehand, so the test can check that a failed setup with no call leaves
        ' it unchanged.
        registry.SetRegistryStartup("Primary Call", "K0OLD")
        ' no call; upgrade with no Logger 1 files; a site that can't be reached
        For Each mistake In {("", False, _siteUrl), ("N4XYZ", True, _siteUrl), ("N4XYZ", False, "http://127.0.0.1:1/Logger2Data/")}
            Using form = NewForm(mistake.Item1, "", mistake.Item2)
                form._url = mistake.Item3
                Assert.Equal(1, ClickSetup(form))
                ' After each mistake, exactly one message was shown and the button now offers
                ' another attempt.
                Assert.Equal("Try Again", form.Controls("buttonSetup").Text)
                If mistake.Item1 = "" Then Assert.Equal("K0OLD", registry.GetRegistryStartup("Primary Call", ""))
            End Using
        Next
    End Sub
End Class
