Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit
Imports SelraDorUpdater
Imports Res = SelraDorUpdater.My.Resources.Resources

''' <summary>
''' The updater as it runs: the launcher's shipped Apps.xml in MyDocuments\SelraDor\Data (where the
''' updater reads it first and writes it back), the update server stand-in stubs/updateserver served
''' by python3's http.server on a free port of 127.0.0.1, and UpdateServer pointing at it. In the test
''' host the updater's own folder (Application.StartupPath) is the test host's folder: what the
''' update downloads there is deleted again. Each form's Shown starts SelraDorRenamer.exe; it is ended.
''' </summary>
Public Class UpdaterTests
    Implements IDisposable

    ''' <summary>
    ''' Root is two folders above the folder the test assembly came from. CodeBase gives the
    ''' assembly's original location even when the runner loads a shadow copy, so the FenleRio
    ''' sources and the stubs folder are found relative to it.
    ''' </summary>
    Private Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(UpdaterTests).Assembly.CodeBase).LocalPath), "..", ".."))
    Private Shared ReadOnly DataApps As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data\Apps.xml"
    ''' <summary>
    ''' Nothing when no Apps.xml existed before the test. Dispose then deletes the file the test
    ''' leaves instead of writing the old text back.
    ''' </summary>
    Private ReadOnly savedApps As String
    ''' <summary>
    ''' The python3 processes, forms and temp folders a test starts are collected here so Dispose
    ''' can end or delete each of them, even after a failed assertion.
    ''' </summary>
    Private ReadOnly servers As New List(Of Process)
    Private ReadOnly forms As New List(Of frmUpdater)
    Private ReadOnly folders As New List(Of String)

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts from the launcher's shipped
    ''' Apps.xml and never from what an earlier test wrote.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.GetDirectoryName(DataApps))
        If File.Exists(DataApps) Then savedApps = File.ReadAllText(DataApps)
        File.Copy(Path.Combine(Root, "FenleRio", "src", "Apps.xml"), DataApps, True)
    End Sub

    ''' <summary>
    ''' Forms are closed before the servers are killed. WaitForExit makes sure each python3 process
    ''' is gone before the next test picks a port.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In forms
            f.Close()
            f.Dispose()
        Next
        For Each p In servers
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
        Next
        folders.ForEach(Sub(d) Directory.Delete(d, True))
        If savedApps Is Nothing Then File.Delete(DataApps) Else File.WriteAllText(DataApps, savedApps)
        ' Removes the file a download test leaves beside the host, so a later test cannot mistake
        ' it for its own download.
        File.Delete(Path.Combine(Application.StartupPath, "New_SelraDorUpdater.exe"))
    End Sub

    ''' <summary>
    ''' Binding to port 0 lets the system pick an unused port. The listener is stopped again so
    ''' python3 can bind that port.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>Serves the folder on 127.0.0.1:port as the README says; returns once it answers.</summary>
    Private Sub Serve(folder As String, port As Integer, Optional args As String = "-m http.server")
        Dim p As Process = Process.Start(New ProcessStartInfo("python3", $"{args} {port} --bind 127.0.0.1 --directory ""{folder}""") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        servers.Add(p)
        ' Polls up to 100 times, 100 ms apart (about 10 s), until a TCP connection succeeds. If
        ' none does, the sub returns without an error and the later assertions fail instead.
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Serves the prepared update server folder under stubs on a fresh port and returns its base
    ''' URL.
    ''' </summary>
    Private Function StandIn() As String
        Dim port As Integer = FreePort()
        Serve(Path.Combine(Root, "stubs", "updateserver"), port)
        Return "http://127.0.0.1:" & port
    End Function

    ''' <summary>Serves a temp folder holding an update.xml of the given updates (name, version, link, type) and no downloads.</summary>
    Private Function ServeUpdates(ParamArray updates As String()()) As String
        ' Each call uses a new random temp folder, registered for deletion in Dispose.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        folders.Add(folder)
        Dim xml As String = "<clsApps><Apps>"
        For Each u In updates
            xml &= $"<clsApp><Name>{u(0)}</Name><Link>{u(0)}.exe</Link><UpdateVersion>{u(1)}</UpdateVersion><UpdateLink>{u(2)}</UpdateLink><UpdateType>{u(3)}</UpdateType></clsApp>"
        Next
        File.WriteAllText(Path.Combine(folder, "update.xml"), xml & "</Apps></clsApps>")
        Dim port As Integer = FreePort()
        Serve(folder, port)
        Return "http://127.0.0.1:" & port
    End Function

    ''' <summary>
    ''' Finds processes by their command line under /proc. Processes that have exited or whose
    ''' cmdline cannot be read throw, and are skipped by the empty Catch.
    ''' </summary>
    Private Shared Function RenamerIds() As List(Of Integer)
        Dim ids As New List(Of Integer)
        For Each p In Process.GetProcesses()
            Try
                If File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains("SelraDorRenamer.exe") Then ids.Add(p.Id)
            Catch ex As Exception
            End Try
        Next
        Return ids
    End Function

    ''' <summary>Starts the updater as the program does (Load checks the server, Shown starts the renamer) and ends that renamer.</summary>
    Private Function StartUpdater(server As String) As frmUpdater
        ' The runner loads SelraDorUpdater.exe from a shadow copy: the renamer goes beside it, as in bin.
        Dim renamer As String = Path.Combine(Path.GetDirectoryName(GetType(frmUpdater).Assembly.Location), "SelraDorRenamer.exe")
        ' Copies the renamer assembly beside the loaded updater only when it is not there yet, so
        ' repeated tests reuse the first copy.
        If Not File.Exists(renamer) Then File.Copy(New Uri(GetType(SelraDorRenamer.frmRenamer).Assembly.CodeBase).LocalPath, renamer)
        Dim f As New frmUpdater
        forms.Add(f)
        ' Must be set before Show, because Load checks the server named here.
        SelraDorUpdater.My.Settings.UpdateServer = server
        ' The ids taken before Show let only the renamer this form starts be ended, and no other
        ' one running on the machine.
        Dim before As List(Of Integer) = RenamerIds()
        f.Show()
        Application.DoEvents()
        Dim started As New List(Of Integer)
        ' Waits up to 50 × 100 ms (about 5 s) for the new renamer to appear.
        For i As Integer = 1 To 50
            started = RenamerIds().Except(before).ToList()
            If started.Count > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        For Each id In started
            Process.GetProcessById(id).Kill()
        Next
        ' Asserted only after the kill loop, so any renamer that did start is ended even when the
        ' assertion fails.
        Assert.NotEmpty(started)
        Return f
    End Function

    Private Shared Function Row(f As frmUpdater, name As String) As ListViewItem
        ' Single throws when no row, or more than one row, has that text.
        Return f.lvApps.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name)
    End Function

    ' ---- the jobs ----

    <Fact>
    Public Sub StartListsAppsXmlWithVersionsAndChecksTheServer()
        Dim f As frmUpdater = StartUpdater(StandIn())
        Assert.Equal(5, f.lvApps.Items.Count)
        ' The relative file name is resolved against the current directory, where the test host
        ' finds SelraDorRenamer.exe.
        Dim renamer As String = FileVersionInfo.GetVersionInfo("SelraDorRenamer.exe").ProductVersion
        Assert.Equal(renamer, Row(f, "SelraDorRenamer").SubItems(1).Text)
        Assert.Equal(Res.sAppNeedNoUpdate, Row(f, "Vent").SubItems(2).Text)
        Assert.Equal(Res.sFileIsMissing, Row(f, "SelraDorUpdater").SubItems(2).Text)
        Assert.Equal(Res.sStartUpdatesInfo, f.lblUpdateInfo.Text)
    End Sub

    <Fact>
    Public Sub StartWithTheServerDownSaysServerNotFound()
        ' FreePort has just released this port and nothing listens on it, so the connection is
        ' refused.
        Dim f As frmUpdater = StartUpdater("http://127.0.0.1:" & FreePort())
        Assert.Equal("Server nicht gefunden", f.lblUpdateInfo.Text)
        Assert.Equal(5, f.lvApps.Items.Count)
    End Sub

    <Fact>
    Public Sub TickedUpdateIsDownloadedLoggedAndAppsXmlWritten()
        Dim f As frmUpdater = StartUpdater(StandIn())
        For Each item As ListViewItem In f.lvApps.Items
            item.Checked = False
        Next
        Row(f, "SelraDorUpdater").Checked = True
        ' Deleting Apps.xml here shows that the update writes the file anew, rather than the
        ' assertion seeing the copy from the constructor.
        File.Delete(DataApps)
        f.btnStartUpdate.PerformClick()
        Dim downloaded As String = Path.Combine(Application.StartupPath, "New_SelraDorUpdater.exe")
        Assert.Equal(File.ReadAllText(Path.Combine(Root, "stubs", "updateserver", "SelraDorUpdater.exe.dnl")), File.ReadAllText(downloaded))
        Assert.Contains(Res.sUpdateDownloadedOkInfo & " : ", f.txtLogging.Text)
        Assert.Contains("New_SelraDorUpdater.exe", f.txtLogging.Text)
        Assert.Equal(Res.sUpdateFinishedOK, f.lblUpdateInfo.Text)
        Assert.Contains("<UpdateVersion>" & Res.sUpdateDownloadedOkInfo & "</UpdateVersion>", File.ReadAllText(DataApps))
        ' The download must not leave a renamer in the host's folder.
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "SelraDorRenamer.exe")))
    End Sub

    <Fact>
    Public Sub ProxyPanelShowsSavesEncryptedAndCancels()
        Dim f As frmUpdater = StartUpdater(StandIn())
        f.btnProxy.PerformClick()
        Assert.True(f.grpProxySettings.Visible)
        f.txtProxyPwd.Text = "secret"
        f.txtProxyUrl.Text = "proxy.example"
        f.btnProxySaveData.PerformClick()
        Assert.False(f.grpProxySettings.Visible)
        Assert.NotEqual("secret", SelraDorUpdater.My.Settings.ProxyPwd)
        ' The stored setting is not the plain text, but decrypting it gives the typed password
        ' back.
        Assert.Equal("secret", f.Decrypt(SelraDorUpdater.My.Settings.ProxyPwd, "CHANGE_ME_PASSPHRASE"))
        f.txtProxyPwd.Text = ""
        ' Reopening the panel fills the password box from the saved setting, so the emptied box
        ' shows it again.
        f.btnProxy.PerformClick()
        Assert.Equal("secret", f.txtProxyPwd.Text)
        f.txtProxyUrl.Text = "other.example"
        f.btnProxyCancel.PerformClick()
        Assert.False(f.grpProxySettings.Visible)
        Assert.Equal("proxy.example", SelraDorUpdater.My.Settings.ProxyUrl)
        ' The proxy settings are cleared so later tests do not start with this proxy.
        SelraDorUpdater.My.Settings.ProxyPwd = ""
        SelraDorUpdater.My.Settings.ProxyUrl = ""
    End Sub

    <Fact>
    Public Sub CheckAgainFindsTheServerOnceItIsUp()
        ' The port is chosen first and left unserved, so the first check fails; the server is then
        ' started on the same port.
        Dim port As Integer = FreePort()
        Dim f As frmUpdater = StartUpdater("http://127.0.0.1:" & port)
        Assert.Equal("Server nicht gefunden", f.lblUpdateInfo.Text)
        Serve(Path.Combine(Root, "stubs", "updateserver"), port)
        f.btnCheck4Updates.PerformClick()
        Assert.Equal(Res.sStartUpdatesInfo, f.lblUpdateInfo.Text)
        Assert.Equal(Res.sAppNeedNoUpdate, Row(f, "BEVent").SubItems(2).Text)
    End Sub

    ' ---- the rules the jobs rest on ----

    <Fact>
    Public Sub ApplicationsAreComparedByVersionAndNewOnesAdded()
        Dim server As String = ServeUpdates({"Vent", "9.0.0.0", "Vent.exe", "Application"},
                                      {"SELLAFEN", "0.9.0.0", "SELLAFEN.exe", "Application"},
                                      {"NewTool", "1.0.0.0", "NewTool.exe", "Application"})
        Dim f As frmUpdater = StartUpdater(server)
        Assert.Equal(Res.sUpdateNeeded, Row(f, "Vent").SubItems(2).Text)
        Assert.Equal(Res.sAppNeedNoUpdate, Row(f, "SELLAFEN").SubItems(2).Text)
        ' The local version column of the new application shows sAppNotFound, since nothing is
        ' installed for it.
        Assert.Equal(Res.sAppNotFound, Row(f, "NewTool").SubItems(1).Text)
        Assert.Contains(Res.sUpdateNeeded & " : Vent.exe", f.txtLogging.Text)
        Assert.Contains(Res.sNewAppInfo & " : NewTool.exe", f.txtLogging.Text)
        Assert.True(f.btnStartUpdate.Enabled)
    End Sub

    <Fact>
    Public Sub FilesBesideTheUpdaterAreComparedByTheirFileVersion()
        ' Only files this test copied are listed, so executables already beside the host survive
        ' the Finally.
        Dim copies As New List(Of String)
        For Each exe In {GetType(frmUpdater), GetType(SelraDorRenamer.frmRenamer)}
            Dim target As String = Path.Combine(Application.StartupPath, Path.GetFileName(New Uri(exe.Assembly.CodeBase).LocalPath))
            If Not File.Exists(target) Then
                File.Copy(New Uri(exe.Assembly.CodeBase).LocalPath, target)
                copies.Add(target)
            End If
        Next
        Try
            Dim f As frmUpdater = StartUpdater(StandIn())
            Assert.Equal(Res.sUpdateNeeded, Row(f, "SelraDorUpdater").SubItems(2).Text)
            Assert.Equal(Res.sAppNeedNoUpdate, Row(f, "SelraDorRenamer").SubItems(2).Text)
        Finally
            copies.ForEach(AddressOf File.Delete)
        End Try
    End Sub

    <Fact>
    Public Sub FailedDownloadsAndLinksOutOfTheFolderEndTheUpdateWithAnError()
        ' The Vent link points one folder up. SELLAFEN.exe is never written into the served
        ' folder, so its download gets a 404.
        Dim server As String = ServeUpdates({"Vent", "9.0.0.0", "..\Vent.exe", "Application"},
                                      {"SELLAFEN", "9.0.0.0", "SELLAFEN.exe", "Application"})
        Dim f As frmUpdater = StartUpdater(server)
        ' Unticking and ticking again leaves the row ticked through a change, whatever state Load
        ' left it in.
        Row(f, "Vent").Checked = False
        Row(f, "Vent").Checked = True
        Row(f, "SELLAFEN").Checked = False
        Row(f, "SELLAFEN").Checked = True
        f.btnStartUpdate.PerformClick()
        Assert.Equal(Res.sUpdateFinishedError, f.lblUpdateInfo.Text)
        Assert.Equal(Color.Red, f.lblUpdateInfo.ForeColor)
        Assert.Contains("Error : ..\Vent.exe", f.txtLogging.Text)
        ' Neither the link that leaves the folder nor the failed download may leave a file behind.
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "..", "Vent.exe")))
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "SELLAFEN.exe")))
    End Sub

    <Fact>
    Public Sub DownloadAfterRepeatedChecksIsNotBlockedByEarlierResponses()
        Dim f As frmUpdater = StartUpdater(StandIn())
        ' Two extra checks run before the download; the test asserts that the download still
        ' finishes.
        f.btnCheck4Updates.PerformClick()
        f.btnCheck4Updates.PerformClick()
        Row(f, "SelraDorUpdater").Checked = False
        Row(f, "SelraDorUpdater").Checked = True
        f.btnStartUpdate.PerformClick()
        Assert.Equal(Res.sUpdateFinishedOK, f.lblUpdateInfo.Text)
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "New_SelraDorUpdater.exe")))
    End Sub

    <Fact>
    Public Sub DownloadWithoutContentLengthWritesTheWholeFile()
        Dim port As Integer = FreePort()
        ' the stand-in served without the Content-Length header
        Serve(Path.Combine(Root, "stubs", "updateserver"), port, "-c ""import http.server as h, sys, functools; s = h.SimpleHTTPRequestHandler; f = s.send_header; s.send_header = lambda r, k, v: k == 'Content-Length' or f(r, k, v); h.test(functools.partial(s, directory=sys.argv[5]), port=int(sys.argv[1]), bind=sys.argv[3])""")
        Dim f As frmUpdater = StartUpdater("http://127.0.0.1:" & port)
        Row(f, "SelraDorUpdater").Checked = False
        Row(f, "SelraDorUpdater").Checked = True
        f.btnStartUpdate.PerformClick()
        ' The whole stub file must arrive, even though the response gives no length.
        Assert.Equal(File.ReadAllText(Path.Combine(Root, "stubs", "updateserver", "SelraDorUpdater.exe.dnl")), File.ReadAllText(Path.Combine(Application.StartupPath, "New_SelraDorUpdater.exe")))
    End Sub
End Class
