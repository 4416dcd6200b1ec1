Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports dortaRa
Imports FenleRio
Imports Xunit

''' <summary>
''' The launcher's jobs, each through frmSelraDor as Selrador.exe runs it. Each test starts from the
''' shipped Apps.xml (put where the launcher reads it first, MyDocuments\SelraDor\Data), English, no
''' stored licence, copies of a small program as the installed Vent.exe, SELLAFEN.exe and BEVent.exe in
''' the working folder, and gets back the registry values, files and working folder it changed.
''' </summary>
Public Class LauncherTests
    Implements IDisposable

    ''' <summary>
    ''' The launcher's settings object itself: values set here are the ones the launcher reads.
    ''' </summary>
    Private ReadOnly S As FenleRio.My.MySettings = FenleRio.My.MySettings.Default
    ''' <summary>
    ''' The resource class is reached through reflection because its properties are non-public.
    ''' </summary>
    Private ReadOnly Res As Type = GetType(FenleRio.My.Resources.Resources)
    Private ReadOnly Forms As New List(Of Form)
    Private ReadOnly Started As New List(Of Process)
    ''' <summary>
    ''' Each entry is "section\key" under the SelraDor application and is split on the backslash
    ''' wherever it is read or written.
    ''' </summary>
    Private ReadOnly RegistryKeys As String() = {"Culture\Culture", "Culture\UICulture", "Licences\Vent", "Licences\SELLAFEN",
                                                 "Licences\BEVent", "Licences\LicenseType", "Licences\ExpiryDate"}
    Private ReadOnly SavedRegistry As New Dictionary(Of String, String)
    Private ReadOnly SavedFaculty As Object
    ''' <summary>
    ''' Holds Nothing for a file that did not exist, so that Dispose deletes it and does not restore
    ''' it.
    ''' </summary>
    Private ReadOnly SavedFiles As New Dictionary(Of String, Byte())
    Private ReadOnly SavedFolder As String = Environment.CurrentDirectory
    Private ReadOnly SavedCultures As Globalization.CultureInfo() = {Threading.Thread.CurrentThread.CurrentCulture, Threading.Thread.CurrentThread.CurrentUICulture}
    Private ReadOnly Docs As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "SelraDor")
    Private ReadOnly Desktop As String = My.Computer.FileSystem.SpecialDirectories.Desktop
    ''' <summary>
    ''' CodeBase is a file URI, and LocalPath turns it into a folder path; Apps.xml and the stubs
    ''' folder are found relative to it.
    ''' </summary>
    Private ReadOnly BinFolder As String = Path.GetDirectoryName(New Uri(GetType(LauncherTests).Assembly.CodeBase).LocalPath)
    ''' <summary>
    ''' A random name under the temp path gives each test its own working folder.
    ''' </summary>
    Private ReadOnly Temp As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    ''' <summary>
    ''' xUnit creates a new instance for each test, so this setup and Dispose run around every
    ''' single test.
    ''' </summary>
    Public Sub New()
        For Each k In RegistryKeys
            SavedRegistry(k) = GetSetting("SelraDor", k.Split("\"c)(0), k.Split("\"c)(1), "<none>")
            ' Every licence key is blanked, so each program starts with no stored licence.
            If k.StartsWith("Licences") Then SaveSetting("SelraDor", "Licences", k.Split("\"c)(1), "")
        Next
        ' The ?. operator skips the read and the delete when the registry key does not exist.
        SavedFaculty = Faculty()?.GetValue("Encryption")
        Faculty()?.DeleteValue("Encryption", False)
        Language.SetLanguage("en")
        Directory.CreateDirectory(Desktop) ' kept: Mono's file dialogs reopen their last folder, and one that is gone blocks them
        ' Each file is saved and then removed, so no test starts with a licence file, an update
        ' download, a return or request file, or another Apps.xml.
        For Each f In {Path.Combine(Docs, "Data", "Apps.xml"), Path.Combine(Docs, "selrador.fsalic"), UpdateZip, UpdateZip.Replace(".zip", ".exe"),
                       Path.Combine(Desktop, "SelraDorLicenseReturn.txt"), Path.Combine(Desktop, "SelraDorLicenseRequest.txt")}
            SavedFiles(f) = If(File.Exists(f), File.ReadAllBytes(f), Nothing)
            If File.Exists(f) Then File.Delete(f)
        Next
        Directory.CreateDirectory(Path.Combine(Docs, "Data"))
        File.Copy(Path.Combine(BinFolder, "Apps.xml"), Path.Combine(Docs, "Data", "Apps.xml"))
        Directory.CreateDirectory(Temp)
        ' All three programs are the same small assembly copied under the names the launcher looks
        ' for in the working folder.
        For Each program In {"Vent.exe", "SELLAFEN.exe", "BEVent.exe"}
            File.Copy(GetType(SelraDorRenamer.frmRenamer).Assembly.Location, Path.Combine(Temp, program))
        Next
        Environment.CurrentDirectory = Temp
        ' No user notice, no update run, today as the last check and no proxy; a test that needs
        ' one of these sets it again.
        S.UpgradeRequired = False
        S.HideUserInfo = True
        S.ProgStartCount = 1
        S.UpdateSetting = "Never"
        S.LastUpdateCheck = Now.Date
        S.ProxyUse = False
        S.ProxyNeedAccount = False
        S.ProxyPwd = ""
        ' Port 1 of the loopback address keeps server requests on this machine, and tests that
        ' need a server replace the address.
        S.MELNEDORServerURL = "http://127.0.0.1:1"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms are disposed before the processes and settings they used are put back.
        For Each f In Forms
            f.Dispose()
        Next
        ' Splash windows are disposed separately because the launcher opens them itself and they
        ' are not in Forms.
        For Each f In Application.OpenForms.OfType(Of frmSplash).ToList()
            f.Dispose()
        Next
        For Each p In Started
            ' HasExited is checked first, since a process such as a killed server may already be
            ' gone; WaitForExit then makes sure it has ended.
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
        Next
        For Each k In RegistryKeys
            If SavedRegistry(k) = "<none>" Then
                Try
                    ' DeleteSetting throws ArgumentException for a key that is not there, and that
                    ' case is ignored.
                    DeleteSetting("SelraDor", k.Split("\"c)(0), k.Split("\"c)(1))
                Catch ex As ArgumentException
                End Try
            Else
                SaveSetting("SelraDor", k.Split("\"c)(0), k.Split("\"c)(1), SavedRegistry(k))
            End If
        Next
        If SavedFaculty Is Nothing Then Faculty()?.DeleteValue("Encryption", False) Else Faculty().SetValue("Encryption", SavedFaculty)
        For Each f In SavedFiles
            ' File.Delete is a no-op on a missing path, so a file the test never created causes no
            ' error.
            If f.Value Is Nothing Then File.Delete(f.Key) Else File.WriteAllBytes(f.Key, f.Value)
        Next
        ' The working folder is moved back before Temp, the folder it pointed to, is deleted with
        ' all its copies.
        Environment.CurrentDirectory = SavedFolder
        Threading.Thread.CurrentThread.CurrentCulture = SavedCultures(0)
        Threading.Thread.CurrentThread.CurrentUICulture = SavedCultures(1)
        Directory.Delete(Temp, True)
    End Sub

    Private Shared Function Faculty() As Microsoft.Win32.RegistryKey
        ' Opened writable so values can be deleted and set; OpenSubKey returns Nothing when the
        ' key is missing, which is why callers use ?.
        Return Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\SecurePolicies\Faculty", True)
    End Function

    Private ReadOnly Property UpdateZip As String
        Get
            ' The folder and the name are joined with a literal backslash and not with
            ' Path.Combine.
            Return My.Computer.FileSystem.SpecialDirectories.Temp & "\SelraDorSetup.zip"
        End Get
    End Property

    Private Function Text(name As String) As String
        ' Reading the static resource property gives the text in the current UI culture, which is
        ' the text the launcher shows.
        Return CStr(Res.GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))
    End Function

    ''' <summary>
    ''' A launcher as Selrador.exe starts it: constructed, then shown (splash, list, notice, update setting).
    ''' The test host's command line reaches the launcher's Command() as the name of a licence file that
    ''' doesn't exist: the box that says so is answered.
    ''' </summary>
    Private Function Launcher() As frmSelraDor
        Dim frm As New frmSelraDor
        Forms.Add(frm)
        ' Every box that comes up while the form is being shown is answered OK.
        AnsweringInTurn(Sub() frm.Show(), DialogResult.OK)
        Return frm
    End Function

    Private Shared Sub Invoke(frm As Object, name As String, ParamArray args As Object())
        Try
            ' Reaches private instance handlers such as ReadLicFile and AutoUpdater, which no
            ' button exposes directly.
            frm.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, args)
        Catch ex As TargetInvocationException
            ' Rethrowing the inner exception lets assertions and Record.Exception see what the
            ' handler threw, not the reflection wrapper.
            Throw ex.InnerException
        End Try
    End Sub

    ''' <summary>Serves a folder over http on a free port of 127.0.0.1, as the stand-in does; returns its address.</summary>
    Private Function Serving(folder As String) As String
        ' Binding to port 0 lets the system choose a free port, and the listener is stopped so the
        ' server process can bind that port itself.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim psi As New ProcessStartInfo("python3", $"-m http.server {port} --bind 127.0.0.1 --directory ""{folder}""") With
            {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        Dim server As Process = Process.Start(psi)
        Started.Add(server)
        ' Both redirected streams are read asynchronously, so the server's log output is drained
        ' while it runs.
        server.BeginErrorReadLine()
        server.BeginOutputReadLine()
        ' Polls up to 100 times at 100 ms, about 10 seconds, until a connection succeeds, which
        ' shows the server is accepting requests.
        For i = 1 To 100
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Return "http://127.0.0.1:" & port
    End Function

    ''' <summary>The child processes of this test host whose command line names the file.</summary>
    Private Shared Function ChildrenRunning(fileName As String) As List(Of Process)
        Dim mine As Integer = Process.GetCurrentProcess().Id
        Dim found As New List(Of Process)
        For Each p In Process.GetProcesses()
            Try
                ' The process name inside the parentheses can itself contain spaces or
                ' parentheses, so parsing starts after the last ')'.
                Dim stat As String = File.ReadAllText($"/proc/{p.Id}/stat")
                ' For "1234 (mono) S 999 …", the text after ") " is "S 999 …", and field 1 of
                ' that, 999, is the parent id.
                Dim ppid As Integer = CInt(stat.Substring(stat.LastIndexOf(")"c) + 2).Split(" "c)(1))
                If ppid = mine AndAlso File.ReadAllText($"/proc/{p.Id}/cmdline").Contains(fileName) Then found.Add(p)
            Catch ex As IOException
            End Try
        Next
        Return found
    End Function

    ''' <summary>Whether the form's window is on the screen: Mono's record of its X window (Visible says only what was asked).</summary>
    Private Shared Function IsOnScreen(frm As Form) As Boolean
        Dim flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.Instance
        Dim hwnd As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.Hwnd")
        ' Looks up Mono's internal Hwnd object for the form's handle and reads its Mapped
        ' property.
        Return CBool(hwnd.GetProperty("Mapped", flags).GetValue(hwnd.GetMethod("ObjectFromHandle", flags).Invoke(Nothing, {frm.Handle})))
    End Function

    Private Shared Function Rows(lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ' ---------------------------------------------------------------- the jobs

    <Fact>
    Public Sub StartShowsTheSplashThenListsTheApplicationsWithVersionAsDemo()
        ' Without BEVent.exe in the working folder, its row shows "not found" instead of a
        ' version.
        File.Delete(Path.Combine(Temp, "BEVent.exe"))
        Dim splashSeen As Boolean = False
        Dim t As New Timer With {.Interval = 100}
        ' The timer ticks while Show is still running, and OrElse keeps the flag set once a
        ' visible splash has been seen.
        AddHandler t.Tick, Sub() splashSeen = splashSeen OrElse Application.OpenForms.OfType(Of frmSplash).Any(Function(f) f.Visible)
        t.Start()
        Dim frm As frmSelraDor = Launcher()
        t.Stop()
        Assert.True(splashSeen)
        ' By the time the launcher is back, the splash has closed itself.
        Assert.Empty(Application.OpenForms.OfType(Of frmSplash))
        Assert.Equal({"Vent|1.0.0.0|Demo", "SELLAFEN|1.0.0.0|Demo", "BEVent|not found|Demo"}, Rows(frm.lvApps))
        Assert.Equal("SelraDor", frm.lblTitel.Text)
        Assert.Equal("1.0.0.0", frm.lblVersionNumber.Text)
        Assert.Equal(frm.grpMain.Size, frm.ClientSize)
    End Sub

    <Fact>
    Public Sub SelectingAProgramShowsItsInfo()
        Dim frm As frmSelraDor = Launcher()
        ' Item 1 is SELLAFEN in the order of the shipped Apps.xml.
        frm.lvApps.Items(1).Selected = True
        Assert.Equal("Sizing and checking of venting panels (doors and lids)." & vbNewLine & Text("sStartDblClickInfo"), frm.lblAppInfo.Text)
    End Sub

    <Fact>
    Public Sub DoubleClickStartsTheProgramFromTheWorkingFolder()
        Dim frm As frmSelraDor = Launcher()
        frm.lvApps.Items(1).Selected = True
        ' The handler is called directly with the list as sender, and every box is answered OK so
        ' none can block the test.
        Dim boxes = AnsweringInTurn(Sub() Invoke(frm, "lstApplications_DoubleClick", frm.lvApps, EventArgs.Empty), DialogResult.OK)
        Dim children As List(Of Process) = Nothing
        ' The start is asynchronous, so the child is looked for up to 50 times at 100 ms
        ' intervals.
        For i = 1 To 50
            children = ChildrenRunning("SELLAFEN.exe")
            If children.Count > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Adding the children to Started lets Dispose kill them.
        Started.AddRange(children)
        Assert.Empty(boxes)
        Assert.Single(children)
    End Sub

    <Fact>
    Public Sub TheUserNoticeHoldsTheStartUntilItIsAccepted()
        ' This test alone shows the notice; the constructor hides it for every other test.
        S.HideUserInfo = False
        Dim frm As New frmSelraDor
        Forms.Add(frm)
        Dim closeRefused As Boolean = False
        Dim onScreen As Boolean = False
        Dim t As New Timer With {.Interval = 200}
        ' On the first tick with the notice up, the timer stops itself, records whether the window
        ' is really mapped, tries to close the form, and then accepts the notice.
        AddHandler t.Tick, Sub()
                               If frm.grpUserInfo.Visible Then
                                   t.Stop()
                                   onScreen = IsOnScreen(frm)
                                   frm.Close()
                                   ' The form must still be visible with its notice after Close,
                                   ' so closing is refused while the notice is open.
                                   closeRefused = frm.Visible AndAlso frm.grpUserInfo.Visible
                                   frm.btnAcceptUserInfo.PerformClick()
                               End If
                           End Sub
        t.Start()
        AnsweringInTurn(Sub() frm.Show(), DialogResult.OK)
        Assert.True(onScreen)
        Assert.True(closeRefused)
        Assert.False(frm.grpUserInfo.Visible)
        ' Accepting the notice lets the start go on to fill the list with the three programs.
        Assert.Equal(3, frm.lvApps.Items.Count)
    End Sub

    <Fact>
    Public Sub AboutShowsTheSplashWithItsCloseButton()
        Dim frm As frmSelraDor = Launcher()
        frm.btnShowINfo.PerformClick()
        Dim splash As frmSplash = Application.OpenForms.OfType(Of frmSplash).Single()
        Assert.True(splash.btnCloseWindow.Visible)
        Assert.Equal({"SelraDor", "Version 1.0.0.0", "© MELNEDOR"}, {splash.ApplicationTitle.Text, splash.Version.Text, splash.Copyright.Text})
        splash.btnCloseWindow.PerformClick()
        Assert.Empty(Application.OpenForms.OfType(Of frmSplash))
    End Sub

    <Fact>
    Public Sub LicencePanelShowsControlCodeExpiryAndTheDemoLicences()
        ' The expiry is formatted dd.MM.yyyy, the form the launcher stores it in.
        Dim expiry As String = Now.AddDays(40).ToString("dd.MM.yyyy")
        Dim frm As frmSelraDor = Launcher()
        ' Stored just before the list is shown again (as after loading a licence file): all test runs and
        ' programs on a machine share these settings, a value stored before the 3 s splash may be gone.
        SaveSetting("SelraDor", "Licences", "ExpiryDate", expiry)
        Invoke(frm, "ShowAppsInList")
        frm.btnLicense.PerformClick()
        Assert.True(frm.grpLicencing.Visible)
        Assert.Equal(melnedorLicencing.GetControlCode, frm.lblControlCode.Text)
        ' For an expiry 40 days ahead of now, the label shows 39 days left.
        Assert.Equal(expiry & String.Format(Text("sRelicensingDaysLeft"), 39), frm.lblExpiryDate.Text)
        Assert.Equal(Color.Green, frm.btnLicense.ForeColor)
        ' With no stored keys, every program lists the placeholder code and Demo.
        Assert.Equal({"Vent", "SELLAFEN", "BEVent"}.Select(Function(p) p & "|XXXX-XXXX-XXXX-XXXX|Demo"), Rows(frm.lvLics))
    End Sub

    <Fact>
    Public Sub LoadingALicenceFileWithAWrongKeyIsRefused()
        Dim frm As frmSelraDor = Launcher()
        ' A Normal licence for Vent with a code that does not fit, placed where the file dialog is
        ' answered.
        File.WriteAllText(Path.Combine(Docs, "selrador.fsalic"), LicenceDocument("Normal", "31.12.2099", "Vent", "1234-5678-9ABC-DEF0"))
        frm.btnLicense.PerformClick()
        ' No: not from the server; OK: the file dialog's selrador.fsalic; OK: the answer.
        Dim boxes = AnsweringInTurn(Sub() frm.btnLoadLicFile.PerformClick(), DialogResult.No, DialogResult.OK, DialogResult.OK)
        ' The refusal names the mismatch, the key is not unlocked, and the list stays on Demo.
        Assert.Contains(boxes, Function(b) b.Contains(Text("sLicenceFileNoMatch")))
        Assert.False(melnedorLicencing.Freischaltung("Vent"))
        Assert.Equal({"Vent", "SELLAFEN", "BEVent"}.Select(Function(p) p & "|XXXX-XXXX-XXXX-XXXX|Demo"), Rows(frm.lvLics))
    End Sub

    <Fact>
    Public Sub ReturningALicenceWritesTheReturnFileAndRemovesTheKey()
        Dim frm As frmSelraDor = Launcher()
        ' Stored after the launcher has started, so the licence panel lists Vent with this key.
        SaveSetting("SelraDor", "Licences", "Vent", "1111-2222-3333-4444")
        frm.btnLicense.PerformClick()
        frm.lvLics.Items(0).Selected = True
        Assert.True(frm.btnDisconnectLicense.Enabled)
        ' Three boxes are answered, Yes then OK and OK, and any exception is recorded instead of
        ' failing the test.
        Dim opened As Exception = Record.Exception(Sub() AnsweringInTurn(Sub() frm.btnDisconnectLicense.PerformClick(), DialogResult.Yes, DialogResult.OK, DialogResult.OK))
        ' Under Mono no program opens the text file here: the start of the viewer fails after the file is written.
        Assert.True(opened Is Nothing OrElse TypeOf opened Is Win32Exception)
        Dim written As String = File.ReadAllText(Path.Combine(Desktop, "SelraDorLicenseReturn.txt"))
        Assert.Contains(melnedorLicencing.GetControlCode, written)
        ' The return file holds the control code, the disconnect code for Vent alone, and Vent
        ' indented by three spaces.
        Assert.Contains(melnedorLicencing.GetDisconnectCode(New List(Of String) From {"Vent"}), written)
        Assert.Contains("   Vent", written)
        ' Returning puts the placeholder code back in the registry.
        Assert.Equal("XXXX-XXXX-XXXX-XXXX", GetSetting("SelraDor", "Licences", "Vent"))
    End Sub

    <Fact>
    Public Sub RequestingALicenceWritesTheRequestFile()
        Dim frm As frmSelraDor = Launcher()
        frm.btnLicense.PerformClick()
        ' Item 2 is BEVent.
        frm.lvLics.Items(2).Selected = True
        Dim boxes = AnsweringInTurn(Sub() frm.btnEmailRequestLic.PerformClick(), DialogResult.Yes, DialogResult.OK, DialogResult.OK)
        Assert.Contains("  BEVent", boxes(0))
        Dim written As String = File.ReadAllText(Path.Combine(Desktop, "SelraDorLicenseRequest.txt"))
        ' The request file is the resource template filled with the control code, the version and
        ' the indented program line.
        Assert.Equal(String.Format(Text("sLicenseRequestFileContent"), melnedorLicencing.GetControlCode, "1.0.0.0", "  BEVent" & vbCrLf), written)
    End Sub

    <Fact>
    Public Sub UpdateSettingsAreSavedWithTheProxyPasswordEncryptedAndReadBack()
        Dim frm As frmSelraDor = Launcher()
        frm.btnUpdateSettings.PerformClick()
        Assert.True(frm.grpUpdateSettings.Visible)
        frm.rbNotifyUpdate.Checked = True
        frm.chkProxyUse.Checked = True
        frm.chkProxyNeedAccount.Checked = True
        Assert.True(frm.txtProxyPwd.Enabled)
        ' Example proxy values only; with the new check-for-updates setting enabled, the launcher
        ' should save them as entered.
        frm.txtProxyUrl.Text = "proxy.example"
        frm.txtProxyPort.Text = "3128"
        frm.txtProxyUserName.Text = "max"
        frm.txtProxyPwd.Text = "geheim"
        frm.btnCloseUpdateSettings.PerformClick()
        Assert.False(frm.grpUpdateSettings.Visible)
        Assert.Equal("Notify", S.UpdateSetting)
        Assert.Equal("3128", S.ProxyPort)
        Assert.NotEqual("geheim", S.ProxyPwd)
        ' Decrypting with the same key text gives the password back, so what is stored is not the
        ' plain password but readable by the launcher.
        Assert.Equal("geheim", melnedorCrypt.Decrypt(S.ProxyPwd, "YOUR_PROXY_KEY"))
        ' A second launcher reads the saved settings and must restore the choices and the plain
        ' password in its controls.
        Dim again As frmSelraDor = Launcher()
        Assert.True(again.rbNotifyUpdate.Checked AndAlso again.chkProxyUse.Checked AndAlso again.txtProxyPwd.Enabled)
        Assert.Equal("geheim", again.txtProxyPwd.Text)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesFindsTheUpdateOnTheStandInAndDownloadsIt()
        ' The served folder sits two levels above the bin folder, in stubs/updateserver.
        Dim served As String = Path.GetFullPath(Path.Combine(BinFolder, "..", "..", "stubs", "updateserver"))
        S.MELNEDORServerURL = Serving(served)
        Dim frm As frmSelraDor = Launcher()
        ' No declines the download offered when an update is found, so only the search result is
        ' checked here.
        Dim boxes = AnsweringInTurn(Sub() frm.btnUpdateSearch.PerformClick(), DialogResult.No)
        Assert.Equal(Text("sUpdateInfoUpdateExist"), frm.lblUpdateInfo.Text)
        Assert.Contains(Text("sUpdateExist"), boxes.Single())
        Assert.True(frm.btnUpdates.Enabled)
        ' Declining the start question leaves the downloaded files in place for the checks below.
        boxes = AnsweringInTurn(Sub() frm.btnUpdates.PerformClick(), DialogResult.No)
        Assert.Contains(Text("sStartUpdateInfo"), boxes.Single())
        Assert.Equal(File.ReadAllBytes(Path.Combine(served, "fileadmin", "user_upload", "selrador", "selradorsetup.zip")), File.ReadAllBytes(UpdateZip))
        ' Besides the zip, an exe of the same name appears next to it in the temp folder.
        Assert.True(File.Exists(UpdateZip.Replace(".zip", ".exe")))
    End Sub

    <Fact>
    Public Sub LanguageSwitchWritesTheCultureAndRestartsSelrador()
        ' Starting in German makes the German button checked, so choosing English is a real
        ' change.
        Language.SetLanguage("de")
        Dim frm As frmSelraDor = Launcher()
        frm.btnLanguage.PerformClick()
        Assert.True(frm.grpLanguage.Visible AndAlso frm.rbGerman.Checked)
        ' A Selrador.exe that can't run stands in the working folder: the restart reaches it and stops
        ' there (a real one would start, and End would end this test host).
        File.WriteAllText(Path.Combine(Temp, "Selrador.exe"), "")
        Dim restart As Exception = Nothing
        ' The culture switch runs inside Record.Exception, so the failed restart is recorded while
        ' the boxes are still answered OK.
        Dim boxes = AnsweringInTurn(Sub() restart = Record.Exception(Sub() frm.rbEnglish.Checked = True), DialogResult.OK)
        Assert.Equal("en-US", Language.GetCulture)
        ' Two boxes in this order: the restart notice and then the exit message.
        Assert.Equal({"SelraDor will restart now to change the language.", Text("sExitMessage")}, boxes)
        Assert.True(frm.IsDisposed)
        Assert.IsType(Of Win32Exception)(restart)
    End Sub

    <Fact>
    Public Sub ExitAsksFirstAndClosesOnOk()
        Dim frm As frmSelraDor = Launcher()
        ' Cancel on the exit question keeps the form open.
        Dim boxes = AnsweringInTurn(Sub() frm.Close(), DialogResult.Cancel)
        Assert.Equal(Text("sExitMessage"), boxes.Single())
        Assert.True(frm.Visible)
        AnsweringInTurn(Sub() frm.Close(), DialogResult.OK)
        Assert.True(frm.IsDisposed)
        ' The start count set to 1 in the constructor reads 3 after this start and this exit.
        Assert.Equal(3, S.ProgStartCount)
    End Sub

    ' ---------------------------------------------------------------- the rules behind them

    Private Shared Function LicenceDocument(type As String, expiry As String, app As String, code As String) As String
        ' Serializes an unencrypted document with one licence for one program.
        Dim doc As New dortaRa.LicenceDocument With {.LicenseType = type, .ExpiryDate = expiry}
        doc.Licences.Add(New Licence With {.Application = app, .LicenceCode = code})
        Using w As New StringWriter
            Call New Xml.Serialization.XmlSerializer(GetType(dortaRa.LicenceDocument)).Serialize(w, doc)
            Return w.ToString()
        End Using
    End Function

    Private Shared Function EncryptedLicence(expiry As String, controlCode As String, app As String) As String
        ' Three lines: expiry, creation time, and control code;program;1, all encrypted with the
        ' licence-file key text.
        Dim lines As String = expiry & vbCrLf & Now.ToString("dd.MM.yyyy HH:mm:ss") & vbCrLf & controlCode & ";" & app & ";1" & vbCrLf
        Return melnedorCrypt.Encrypt(lines, "YOUR_LICENCE_FILE_KEY")
    End Function

    <Fact>
    Public Sub LicenceFilesThatDoNotFitThisPcAreRefused()
        Dim frm As frmSelraDor = Launcher()
        Dim future As String = Now.AddDays(100).ToString("dd.MM.yyyy")
        ' Each entry breaks a different rule: a Normal licence without expiry, a control code for
        ' another PC, a date already past, and text that cannot be decrypted.
        Dim files As New Dictionary(Of String, String) From {
            {"normal without expiry", LicenceDocument("Normal", "", "Vent", "1234-5678-9ABC-DEF0")},
            {"another PC", EncryptedLicence(future, "AAAA-BBBB-CCCC-DDDD", "Vent")},
            {"expired", EncryptedLicence(Now.AddDays(-1).ToString("dd.MM.yyyy"), "AAAA-BBBB-CCCC-DDDD", "Vent")},
            {"not decryptable", "garbage"}}
        For Each f In files
            Dim fname As String = Path.Combine(Temp, f.Key & ".fsalic")
            File.WriteAllText(fname, f.Value)
            Dim boxes = AnsweringInTurn(Sub() Invoke(frm, "ReadLicFile", fname), DialogResult.OK)
            ' The key is passed as the message, so a failing case names itself.
            Assert.True(boxes.First().Contains(Text("sLicenceFileNoMatch")), f.Key)
        Next
        ' Even after all four attempts, every program is still listed as Demo.
        Assert.Equal({"Vent", "SELLAFEN", "BEVent"}.Select(Function(p) p & "|1.0.0.0|Demo"), Rows(frm.lvApps))
        ' A path with no file behind it gives the select-a-file message instead of the mismatch.
        Dim missing = AnsweringInTurn(Sub() Invoke(frm, "ReadLicFile", Path.Combine(Temp, "none.fsalic")), DialogResult.OK)
        Assert.Contains(Text("sLicenceFileSelect"), missing.Single())
    End Sub

    <Fact>
    Public Sub UpdateCheckAnswersUpToDateMissingFileBadNameAndNoServer()
        Dim folder As String = Path.Combine(Temp, "server", "fileadmin", "user_upload", "selrador")
        Directory.CreateDirectory(folder)
        S.MELNEDORServerURL = Serving(Path.Combine(Temp, "server"))
        Dim frm As frmSelraDor = Launcher()
        ' Writes update5.xml with the given version and link, unless the version is Nothing, then
        ' runs a search and answers any box No.
        Dim check = Function(version As String, link As String) As List(Of String)
                        If version IsNot Nothing Then
                            File.WriteAllText(Path.Combine(folder, "update5.xml"), $"<clsApps><Apps><clsApp><Link>{link}</Link><UpdateVersion>{version}</UpdateVersion><UpdateLink>u.zip</UpdateLink></clsApp></Apps></clsApps>")
                        End If
                        Return AnsweringInTurn(Sub() frm.btnUpdateSearch.PerformClick(), DialogResult.No)
                    End Function
        Assert.Empty(check("1.0.0.0", "\u.zip"))
        Assert.Equal(Text("sUpdateInfoUptodate"), frm.lblUpdateInfo.Text)
        Assert.Equal(Text("sUpdateExist"), check("1.0.0.1", "\u.zip").Single())
        Assert.Equal(Text("sUpdateInfoUpdateExist"), frm.lblUpdateInfo.Text)
        ' A link that climbs out of the folder with ".." is refused as an invalid file name.
        Assert.Contains("Invalid update file name.", check("1.0.0.1", "\..\u.zip").Single())
        Assert.Equal(Text("sUpdateInfoErr"), frm.lblUpdateInfo.Text)
        ' With the file gone, the server answers 404, and both the box and the label report it.
        File.Delete(Path.Combine(folder, "update5.xml"))
        Assert.Contains("404", check(Nothing, Nothing).Single())
        Assert.Contains("404", frm.lblUpdateInfo.Text)
        ' Killing the servers leaves no listener, and the error box and the label must then show
        ' the same text.
        For Each p In Started
            p.Kill()
            p.WaitForExit()
        Next
        Dim noServer As String = check(Nothing, Nothing).Single()
        Assert.Equal(noServer, frm.lblUpdateInfo.Text)
    End Sub

    <Fact>
    Public Sub TheUpdateSettingDecidesWhatHappensAtStart()
        S.UpdateSetting = "NotSet"
        Dim boxes As New List(Of String)
        Dim frm As New frmSelraDor
        Forms.Add(frm)
        ' With the setting NotSet, the last box of the start asks for configuration and opens the
        ' update panel.
        boxes = AnsweringInTurn(Sub() frm.Show(), DialogResult.OK)
        Assert.Equal(Text("sUpdateNeedConfig"), boxes.Last())
        Assert.True(frm.grpUpdateSettings.Visible)
        S.UpdateSetting = "Notify"
        S.LastUpdateCheck = Now.Date.AddDays(-40)
        ' With Notify and a last check 40 days ago, %D% becomes 40 in both the box and the label.
        boxes = AnsweringInTurn(Sub() Invoke(frm, "AutoUpdater"), DialogResult.No)
        Assert.Contains(Text("sUpDateNotifiy").Replace("%D%", "40"), boxes.Single())
        Assert.Equal(Text("sUpdateInfoNotify").Replace("%D%", "40"), frm.lblUpdateInfo.Text)
        S.LastUpdateCheck = Now.Date.AddDays(-5)
        ' A check five days ago is recent enough that no box comes up.
        Assert.Empty(AnsweringInTurn(Sub() Invoke(frm, "AutoUpdater"), DialogResult.No))
        S.UpdateSetting = "Auto"
        boxes = AnsweringInTurn(Sub() Invoke(frm, "AutoUpdater"), DialogResult.OK)
        Assert.True(frm.rbAutoUpdate.Checked)
        Assert.Single(boxes)
        ' With Auto, a search has run, so the label has moved past the searching text.
        Assert.NotEqual(Text("sUpdateInfoSearch"), frm.lblUpdateInfo.Text)
    End Sub

    <Fact>
    Public Sub DoubleClickOnAProgramThatIsMissingSaysSo()
        Dim frm As frmSelraDor = Launcher()
        ' Deleted after the list is built, so the row is still there but the file is missing.
        File.Delete(Path.Combine(Temp, "BEVent.exe"))
        frm.lvApps.Items(2).Selected = True
        Dim boxes = AnsweringInTurn(Sub() Invoke(frm, "lstApplications_DoubleClick", frm.lvApps, EventArgs.Empty), DialogResult.OK)
        Assert.Contains(Text("sCantFindProgram").Replace("%AppName", "BEVent"), boxes.Single())
    End Sub
End Class
