Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Security
Imports System.Resources
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Globalization
Imports System.Security.AccessControl
Imports System.Security.Cryptography.X509Certificates

Imports dortaRa

Partial Public Class frmSelraDor
    Inherits Form

    ''' <summary>
    ''' Base address for every server request: the update folder, the licence file download and the
    ''' update info page are all appended to it. chkUseLocalHost_CheckedChanged can swap it for the
    ''' check box text and back to the stored setting.
    ''' </summary>
    Public sMELNEDORServerURL As String = My.Settings.MELNEDORServerURL
    Public sUpdateServerURL As String = "/fileadmin/user_upload/selrador/"
    Public sInfoServerDE As String = "/selrador/updates/"
    Public sInfoServerEN As String = "/en/selrador/updates/"

    ''' <summary>
    ''' Set by IsUpdateAvailable once a check succeeds, and read by btnUpdates_Click. They stay
    ''' empty until a check has run, so the update button depends on RunUpdateCheck having been
    ''' called first.
    ''' </summary>
    Private sUpdateZipFile As String = ""
    Private sUpdateZipURL As String = ""
    Private sUpdateExeName As String = ""

    ''' <summary>
    ''' RunUpdateCheck copies the proxy text boxes into these fields before it downloads, and
    ''' downloadFile reads only these fields. Downloads started elsewhere, such as the licence file
    ''' download, use whatever the last update check copied.
    ''' </summary>
    Private sProxyUrl As String = ""
    Private sProxyPort As String = ""
    Private sProxyUserName As String = ""
    Private sProxyPassword As String = ""
    Private sProxyDomain As String = ""

    ''' <summary>
    ''' Filled from Apps.xml by LoadAppsInList. ShowAppsInList writes file versions into its
    ''' entries, and the close, start and info handlers look entries up by Name.
    ''' </summary>
    Private LinkedApps As New clsApps

    ''' <summary>
    ''' Asks every linked program except those marked NoUpdate to close. It runs before the launcher
    ''' exits and before the updater is started.
    ''' </summary>
    Private Sub StopAllProgs()
        For Each obj In LinkedApps.Apps
            If Not obj.UpdateType = enUpdateType.NoUpdate Then
                ProcessManager.SendCloseMsg(obj.Name)
            End If
        Next
    End Sub
#Region "#### start up stuff ####"
    ''' <summary>
    ''' Sets the culture before InitializeComponent, so the designer loads resources in the chosen
    ''' language. The help file is then picked and settings from an earlier version are carried
    ''' over.
    ''' </summary>
    Public Sub New()

        ' Errors while the culture is worked out are ignored until On Error GoTo 0 below, so a bad
        ' culture string cannot stop the form from being created.
        On Error Resume Next

        ' Only on the two listed machines and under the listed account does a prompt pick the
        ' language for this start. The choice is stored through Language.SetLanguage and therefore
        ' also decides the branch below.
        If (Environment.MachineName.ToLower = "devpc1.example" Or Environment.MachineName.ToLower = "devpc2.example") And Environment.UserName.ToLower = "devuser" Then
            If vbYes = MsgBox("Englisch starten", vbYesNo + vbQuestion, "DEBUGMODE") Then
                Language.SetLanguage("en")
            Else
                Language.SetLanguage("de")
            End If
        End If

        ' With no stored culture, the first two letters of the application culture are stored, for
        ' example "de-AT" becomes "de". A stored "de-DE" or "en-US" switches the application
        ' culture. Any other stored value leaves the culture as it was.
        If Language.GetCulture = "" Then
            Dim CultureInfo = My.Application.Culture.ToString
            Dim UICultureInfo = My.Application.UICulture.ToString
            Language.SetLanguage(CultureInfo.Substring(0, 2))
        Else
            If Language.GetCulture = "de-DE" Then
                My.Application.ChangeUICulture("de-DE")
                My.Application.ChangeCulture("de-DE")
            ElseIf Language.GetCulture = "en-US" Then
                My.Application.ChangeUICulture("en-US")
                My.Application.ChangeCulture("en-US")
            End If
        End If

        ' From here on, errors are raised normally again, so a failure in InitializeComponent is
        ' not hidden.
        On Error GoTo 0

        InitializeComponent()
        ' Only "de-DE" gets the German help file. Every other culture, including a plain "de",
        ' falls through to the English one.
        If Language.GetCulture = "de-DE" Then
            Me.Help.HelpNamespace = "Help\de\SelraDor.de.chm"
        Else
            Me.Help.HelpNamespace = "Help\en\SelraDor.en.chm"
        End If

        ' The usual settings upgrade pattern: the previous version's user settings are copied
        ' once, and the flag is cleared and saved so this runs only on the first start of a new
        ' version.
        If My.Settings.UpgradeRequired Then
            My.Settings.Upgrade()
            My.Settings.UpgradeRequired = False
            My.Settings.Save()
        End If

        ' Starting value for licence checks. ShowAppsInList and btnLicense_Click overwrite it for
        ' each app from that app's own version.
        melnedorLicencing.MajorVersion = My.Application.Info.Version.Major

    End Sub

    ''' <summary>
    ''' Startup order matters here. The splash comes first, then the app list is loaded and shown.
    ''' The user info overlay blocks until accepted, then a licence file from the command line is
    ''' read, and the update check runs last.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' On the listed machines and account, offers a local server address. The address becomes
        ' the check box text, and checking the box swaps sMELNEDORServerURL through its
        ' CheckedChanged handler.
        If (Environment.MachineName.ToLower = "devpc1.example" Or Environment.MachineName.ToLower = "devpc2.example") And Environment.UserName.ToLower = "devuser" Then
            If vbYes = MsgBox("Hallo Max Server wählen?", vbYesNo, "DEBUGMODE") Then
                chkUseLocalHost.Visible = True
                If Environment.MachineName.ToLower = "devpc1.example" Then
                    chkUseLocalHost.Text = "http://localhost"
                End If
                If Environment.MachineName.ToLower = "devpc2.example" Then
                    chkUseLocalHost.Text = "http://devpc1.example"
                End If
                If vbYes = MsgBox($"lokalen Server {chkUseLocalHost.Text} verwenden?", vbYesNo, "DEBUGMODE") Then
                    chkUseLocalHost.Checked = True
                Else
                    chkUseLocalHost.Checked = False
                End If

            End If
        End If

        ' Keeps the splash up for about three seconds. TickCount is in milliseconds, and DoEvents
        ' keeps the splash painting while the loop waits.
        frmSplash.Show()

        Dim tTimeout As Integer = My.Computer.Clock.TickCount
        Do
            My.Application.DoEvents()
        Loop Until tTimeout + 3000 < My.Computer.Clock.TickCount

        frmSplash.Close()

        lblTitel.Text = My.Application.Info.Title
        lblVersionNumber.Text = My.Application.Info.Version.ToString

        ' On the listed machines, lets a different major version be entered for licence checks and
        ' shows it as "n.x.x.x". Entering 0 keeps the assembly's major version.
        If (Environment.MachineName.ToLower = "devpc1.example" Or Environment.MachineName.ToLower = "devpc2.example") And Environment.UserName.ToLower = "devuser" Then
            If vbYes = MsgBox("MajorVersion für Licencing vorgeben?", CType(vbYesNo + MsgBoxStyle.Question, MsgBoxStyle), "DEBUGMODE") Then
                Dim iVersion As Integer = CInt(InputBox("MajorVersion", "DEBUGMODE", My.Application.Info.Version.Major.ToString))
                If Not iVersion = 0 Then
                    melnedorLicencing.MajorVersion = iVersion
                    lblVersionNumber.Text = $"{iVersion}.x.x.x"
                Else
                    melnedorLicencing.MajorVersion = My.Application.Info.Version.Major
                End If
            End If
        End If

        ' The overlay groups take grpMain's size so that each one fully covers the main area when
        ' it is later moved to grpMain's location.
        Me.ClientSize = grpMain.Size
        grpLicencing.Size = grpMain.Size
        grpLanguage.Size = grpMain.Size
        grpUserInfo.Size = grpMain.Size
        lblUserWarning.Size = New Size(614, 350)


        ' LoadAppsInList must run first, because ShowAppsInList builds the list view from
        ' LinkedApps and from the versions of the files it finds.
        Call LoadAppsInList()
        Call ShowAppsInList()

        ' Needs at least one app of type Application in the list, since only those are added to
        ' lvApps and item 0 is indexed directly.
        lvApps.Items(0).Selected = True
        lvApps.Select()

        chkHideUserInfo.Checked = My.Settings.HideUserInfo
        chkProxyUse.Checked = My.Settings.ProxyUse
        chkProxyNeedAccount.Checked = My.Settings.ProxyNeedAccount
        txtProxyUrl.Text = My.Settings.ProxyUrl
        txtProxyPort.Text = My.Settings.ProxyPort
        txtProxyUserName.Text = My.Settings.ProxyName
        ' The password is stored encrypted in the settings. It is decrypted here with the same key
        ' that btnCloseUpdateSettings_Click uses to encrypt it.
        txtProxyPwd.Text = melnedorCrypt.Decrypt(My.Settings.ProxyPwd, "YOUR_PROXY_KEY")
        txtProxyDomain.Text = My.Settings.ProxyDomain

        ' Creates Documents\SelraDor\Data, which LoadAppsInList and SaveAppsinList check first for
        ' Apps.xml. It is also below the folder the licence file dialog opens in.
        Dim sUserDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor"
        Dim sDefaultDestDir = sUserDir & "\Data"

        With My.Computer.FileSystem
            If Not .DirectoryExists(sUserDir) Then .CreateDirectory(sUserDir)
            If Not .DirectoryExists(sDefaultDestDir) Then .CreateDirectory(sDefaultDestDir)
        End With

        ' Under Mono a form shown from its own Load gets on the screen only by Hide and Show.
        Me.Hide()
        Me.Show()

        ' The info overlay appears when the user has not hidden it, and in any case on every tenth
        ' start. ProgStartCount is raised on close, so counts 0, 10, 20 and so on show it. The
        ' loop waits until btnAcceptUserInfo_Click hides the group, and FormClosing refuses to
        ' close while it is visible.
        If Not chkHideUserInfo.Checked Or My.Settings.ProgStartCount Mod 10 = 0 Then
            grpUserInfo.Location = grpMain.Location
            grpUserInfo.Visible = True
            Do
                My.Application.DoEvents()
            Loop Until Not grpUserInfo.Visible
        End If

        ' A command-line argument is taken as a licence file path. Command() returns the whole
        ' argument string, and its quotes are removed so a quoted path with spaces reaches
        ' ReadLicFile as a plain path.
        If Not Command().Length = 0 Then
            Call ReadLicFile(Command.Replace(ControlChars.Quote, ""))
        End If

        ' Runs after the list and the licences are shown, so a licence file from the command line
        ' is already applied before any update prompt.
        Me.AutoUpdater()

    End Sub

    ''' <summary>
    ''' Persists the overlay, start count, column and update settings, then asks for confirmation.
    ''' The settings are changed even when the user then cancels the close.
    ''' </summary>
    Private Sub frmSelraDor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Load is still waiting in its DoEvents loop for this overlay to be hidden, so closing is
        ' refused until the user accepts it.
        If grpUserInfo.Visible Then
            e.Cancel = True
            Return
        End If

        My.Settings.HideUserInfo = chkHideUserInfo.Checked

        My.Settings.ProgStartCount += 1

        My.Settings.Column0Width = lvApps.Columns(0).Width
        My.Settings.Column1Width = lvApps.Columns(1).Width
        My.Settings.Column2Width = lvApps.Columns(2).Width

        ' When no radio button is checked, the stored UpdateSetting is left unchanged, for example
        ' "NotSet".
        If rbAutoUpdate.Checked Then
            My.Settings.UpdateSetting = "Auto"
        End If
        If rbNotifyUpdate.Checked Then
            My.Settings.UpdateSetting = "Notify"
        End If
        If rbNoUpdate.Checked Then
            My.Settings.UpdateSetting = "Never"
        End If

        ' OK closes the linked programs before the launcher exits. Cancel keeps the form open.
        If MsgBox(My.Resources.sExitMessage, MsgBoxStyle.Question + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            Call StopAllProgs()
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The check box text holds the server address that Load put there, so checking the box points
    ''' every request at that address, and unchecking it restores the configured one.
    ''' </summary>
    Private Sub chkUseLocalHost_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseLocalHost.CheckedChanged
        If chkUseLocalHost.Checked Then
            sMELNEDORServerURL = chkUseLocalHost.Text
        Else
            sMELNEDORServerURL = My.Settings.MELNEDORServerURL
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Turns the stored update choice into the radio buttons and the status label, then decides
    ''' whether to check now. If no choice is stored, the settings overlay is opened, and closing it
    ''' calls this method again.
    ''' </summary>
    Private Sub AutoUpdater()
        Dim sUdateSetting As String

        sUdateSetting = My.Settings.UpdateSetting

        Select Case sUdateSetting
            ' "NotSet" and any unknown value leave all three radio buttons as they are, so the
            ' final Else branch below asks for configuration when none of them is checked.
            Case "NotSet"

            Case "Auto"
                rbAutoUpdate.Checked = True
                lblUpdateInfo.Text = My.Resources.sUpdateInfoSearch
            Case "Notify"
                rbNotifyUpdate.Checked = True
                lblUpdateInfo.Text = My.Resources.sUpdateInfoNotify
            Case "Never"
                rbNoUpdate.Checked = True
                lblUpdateInfo.Text = My.Resources.sUpdateInfoNever
        End Select

        Dim bRunCheck As Boolean = False
        ' The date is turned into a string and parsed back with CDate, so both steps use the
        ' current culture's date format.
        Dim sLastCheck As String = My.Settings.LastUpdateCheck.Date
        If rbAutoUpdate.Checked = True Then
            bRunCheck = True
        ElseIf rbNotifyUpdate.Checked = True Then
            ' In Notify mode the user is asked only after 30 or more days. For example, 35 days
            ' since the last check gives a prompt with "%D%" replaced by 35, and 12 days only
            ' updates the label.
            Dim iDiffdays As Integer = DateDiff(DateInterval.Day, CDate(sLastCheck), Now.Date)
            If iDiffdays >= 30 Then
                If vbYes = MsgBox(My.Resources.sUpDateNotifiy.Replace("%D%", iDiffdays.ToString), CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle), "SelraDor " & My.Resources.sUpDaterNotifyTitle) Then
                    bRunCheck = True
                End If
            End If
            lblUpdateInfo.Text = My.Resources.sUpdateInfoNotify.Replace("%D%", iDiffdays.ToString)
        ElseIf rbNoUpdate.Checked = True Then

        Else
            MsgBox(My.Resources.sUpdateNeedConfig, MsgBoxStyle.Information)
            btnUpdateSettings_Click(Me, Nothing)
        End If

        If bRunCheck Then
            RunUpdateCheck()
        End If
    End Sub

    ''' <summary>
    ''' Builds the update folder URL and copies the proxy fields. It then asks IsUpdateAvailable,
    ''' which answers "True", "False" or an error message, and shows that answer in the label. The
    ''' returned string is never filled, so callers use only the side effects.
    ''' </summary>
    Private Function RunUpdateCheck() As String
        Dim sResult As String = ""
        Dim sURL As String = ""

        sURL = sMELNEDORServerURL & sUpdateServerURL

        sProxyUrl = txtProxyUrl.Text
        sProxyPort = txtProxyPort.Text
        sProxyUserName = txtProxyUserName.Text
        sProxyPassword = txtProxyPwd.Text
        sProxyDomain = txtProxyDomain.Text

        Try
            Dim sRes As String = IsUpdateAvailable(sURL)
            If sRes = "True" Then
                lblUpdateInfo.Text = My.Resources.sUpdateInfoUpdateExist
                If vbYes = MsgBox(My.Resources.sUpdateExist, MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Resources.sUpDaterNotifyTitle) Then
                    ' The user can install right away. Otherwise the update button is enabled so
                    ' the install can be started later from the paths IsUpdateAvailable stored.
                    btnUpdates_Click(Me, Nothing)
                End If
                btnUpdates.Enabled = True
            ElseIf sRes = "False" Then
                lblUpdateInfo.Text = My.Resources.sUpdateInfoUptodate
            Else
                lblUpdateInfo.Text = sRes
            End If

            ' Reached when no exception occurred, including when IsUpdateAvailable returned a
            ' download error text, so the 30-day Notify interval restarts in that case too.
            My.Settings.LastUpdateCheck = Now.Date
        Catch ex As Exception
            MsgBox(ex.Message)
            lblUpdateInfo.Text = My.Resources.sUpdateInfoErr
        End Try

        Return sResult
    End Function

    ''' <summary>
    ''' Accepts a server certificate only when the platform's own checks reported no policy errors.
    ''' </summary>
    Private Function ValidateCert(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        If sslPolicyErrors = SslPolicyErrors.None Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Downloads url to filePath and shows progress on pbDownload. It returns "True" on success or
    ''' the exception message on failure, after already showing that message in a box. The
    ''' ServicePointManager settings are process-wide, so they also apply to every later request in
    ''' the launcher.
    ''' </summary>
    Private Function downloadFile(url As String, filePath As String) As String
        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf Me.ValidateCert
        System.Net.ServicePointManager.Expect100Continue = True
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Me.pbDownload.Visible = True
        Me.pbDownload.Value = 0
        Dim btnUpdateText As String = Me.btnUpdates.Text
        Me.btnUpdates.Text = "download"
        Application.DoEvents()
        Dim Response As System.Net.HttpWebResponse = Nothing
        Dim FStream As System.IO.FileStream = Nothing
        Try
            Dim Request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)


            If chkProxyUse.Checked Then
                If Not sProxyUrl = "" Then
                    Dim proxy As New System.Net.WebProxy("http://" & sProxyUrl.Trim() & ":" & sProxyPort.Trim())
                    If Not sProxyUserName = "" Then
                        proxy.Credentials = New System.Net.NetworkCredential(sProxyUserName, sProxyPassword, sProxyDomain)
                    End If
                    Request.Proxy = proxy
                Else
                    Request.Proxy = System.Net.WebRequest.DefaultWebProxy
                    Request.Proxy.Credentials = System.Net.CredentialCache.DefaultCredentials
                End If
            End If

            Response = Request.GetResponse()

            Dim ReponseStream As System.IO.Stream = Response.GetResponseStream()
            Dim Reader As New System.IO.BinaryReader(ReponseStream)
            FStream = New System.IO.FileStream(filePath, System.IO.FileMode.Create)
            ' A missing length header gives ContentLength -1, so the whole stream is copied at
            ' once. The loop below then does not run, because 1 To -1 is empty.
            If Response.ContentLength < 0 Then ReponseStream.CopyTo(FStream)
            Dim iCountBytes As Long
            ' For a known length, bytes are written one at a time so the bar can follow. For
            ' example, byte 500 of 2000 sets Int(100*500/2000) = 25 percent.
            For iCountBytes = 1 To Response.ContentLength
                FStream.WriteByte(Reader.ReadByte)
                Me.pbDownload.Value = Int(100 * iCountBytes / Response.ContentLength)
            Next

            FStream.Flush()

        Catch expt As System.Net.WebException

            Me.pbDownload.Visible = False
            Me.btnUpdates.Text = btnUpdateText
            MsgBox(expt.Message.ToString, MsgBoxStyle.Critical)
            Return expt.Message.ToString
        Catch ex As Exception
            Me.btnUpdates.Text = btnUpdateText
            Me.pbDownload.Visible = False
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
            Return ex.Message.ToString
        Finally
            ' Runs on every path, including the early Return in the Catch blocks, so the file
            ' handle and the response are always released.
            If FStream IsNot Nothing Then FStream.Close()
            If Response IsNot Nothing Then Response.Close()
        End Try

        Me.btnUpdates.Text = btnUpdateText
        Me.pbDownload.Visible = False

        Return "True"
    End Function


    Private Function IsUpdateAvailable(sPath As String) As String
        Dim sResult As String = "False"
        ' The whole URL is lower-cased, including the server part and folder, so the server path
        ' must be reachable in lower case.
        Dim sDownloadLink As String = (sPath & "update5.xml").ToLower
        Dim sTempUpdtFile As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\update.xml"

        Dim sAnswer As String = downloadFile(sDownloadLink, sTempUpdtFile)

        If sAnswer = "True" Then
            Dim LinkedApps As New clsApps
            ' Xml Datei einlesen
            Dim reader As New StreamReader(sTempUpdtFile)
            Dim x As New XmlSerializer(GetType(clsApps))
            Try
                LinkedApps = CType(x.Deserialize(reader), clsApps)
            Finally
                reader.Close()
            End Try

            Dim updateApp As clsApp = LinkedApps.Apps(0)

            If New Version(updateApp.UpdateVersion) > My.Application.Info.Version Then
                sResult = "True"
            Else
                sResult = "False"
            End If

            ' Link is appended directly to the temp path and must resolve inside that folder. A
            ' Link such as "\..\x.zip" resolves outside it and throws, which RunUpdateCheck's
            ' Catch turns into the error label. Nothing is stored for a rejected entry.
            Dim sTempRoot As String = Path.GetFullPath(My.Computer.FileSystem.SpecialDirectories.Temp).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim sZipFullPath As String = Path.GetFullPath(My.Computer.FileSystem.SpecialDirectories.Temp & updateApp.Link)
            If Not sZipFullPath.StartsWith(sTempRoot, StringComparison.OrdinalIgnoreCase) Then
                Throw New InvalidDataException("Invalid update file name.")
            End If

            sUpdateZipFile = My.Computer.FileSystem.SpecialDirectories.Temp & updateApp.Link
            ' The zip is fetched from the same server folder as update5.xml, using the entry's
            ' UpdateLink.
            sUpdateZipURL = sPath & updateApp.UpdateLink
        Else
            sResult = sAnswer
        End If
        Return sResult

    End Function

    ''' <summary>
    ''' Reuses a zip already in the temp folder and extracts it only when the matching exe is
    ''' missing. It then starts that exe, elevated, with the culture as its argument, and ends the
    ''' launcher at once.
    ''' </summary>
    Private Sub btnUpdates_Click(sender As Object, e As EventArgs) Handles btnUpdates.Click
        With My.Computer.FileSystem
            If Not .FileExists(sUpdateZipFile) Then
                Dim sAnswer As String = downloadFile(sUpdateZipURL, sUpdateZipFile)
                If Not sAnswer = "True" Then
                    MsgBox(sAnswer)
                    Return
                End If
            End If

            ' The exe path is the zip path with ".zip" replaced by ".exe", so the archive is
            ' expected to hold an exe of the same base name at its root.
            Dim sUpdateExeName = sUpdateZipFile.Replace(".zip", ".exe")
            If Not .FileExists(sUpdateExeName) Then
                ZipFile.ExtractToDirectory(sUpdateZipFile, My.Computer.FileSystem.SpecialDirectories.Temp)
            End If
        End With

        Dim PSI As New ProcessStartInfo
        With PSI
            .FileName = sUpdateZipFile.Replace(".zip", ".exe")
            ' Major version 6 and above means Vista or later, where the "runas" verb together with
            ' UseShellExecute raises the elevation prompt.
            If Environment.OSVersion.Version.Major >= 6 Then ' Windows Vista or higher
                .Verb = "runas"
            End If
            ' Passes the stored culture, such as "de-DE", so the updater can start in the
            ' launcher's language.
            .Arguments = Language.GetCulture()
            .WindowStyle = ProcessWindowStyle.Normal
            .UseShellExecute = True
        End With

        If MsgBox(My.Resources.sStartUpdateInfo, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, My.Resources.sUpDaterNotifyTitle) = MsgBoxResult.Yes Then
            ' End stops the process right away without raising FormClosing, so the settings saved
            ' there are not written on this path.
            Call StopAllProgs()
            Process.Start(PSI)
            End
        End If

    End Sub

    ''' <summary>
    ''' Also called from AutoUpdater when no update choice is stored.
    ''' </summary>
    Private Sub btnUpdateSettings_Click(sender As Object, e As EventArgs) Handles btnUpdateSettings.Click
        grpUpdateSettings.Location = grpMain.Location
        grpUpdateSettings.Size = grpMain.Size
        grpUpdateSettings.Visible = True
    End Sub

    ''' <summary>
    ''' Stores the update choice and the proxy settings, with the password encrypted under the same
    ''' key Load decrypts it with. It then reruns AutoUpdater so a new choice takes effect at once;
    ''' switching to Auto, for example, starts a check immediately.
    ''' </summary>
    Private Sub btnCloseUpdateSettings_Click(sender As Object, e As EventArgs) Handles btnCloseUpdateSettings.Click
        grpUpdateSettings.Visible = False
        If rbAutoUpdate.Checked Then
            My.Settings.UpdateSetting = "Auto"
        End If
        If rbNotifyUpdate.Checked Then
            My.Settings.UpdateSetting = "Notify"
        End If
        If rbNoUpdate.Checked Then
            My.Settings.UpdateSetting = "Never"
        End If

        My.Settings.ProxyUse = chkProxyUse.Checked
        My.Settings.ProxyNeedAccount = chkProxyNeedAccount.Checked
        My.Settings.ProxyName = txtProxyUserName.Text
        My.Settings.ProxyPwd = melnedorCrypt.Encrypt(txtProxyPwd.Text, "YOUR_PROXY_KEY")
        My.Settings.ProxyUrl = txtProxyUrl.Text
        My.Settings.ProxyPort = txtProxyPort.Text
        My.Settings.ProxyDomain = txtProxyDomain.Text

        AutoUpdater()
    End Sub

    ''' <summary>
    ''' Handles both check boxes. The address fields depend on the proxy option alone. The
    ''' credential fields are enabled only when the proxy is used and an account is needed.
    ''' </summary>
    Private Sub chkProxyUse_CheckedChanged(sender As Object, e As EventArgs) Handles chkProxyUse.CheckedChanged, chkProxyNeedAccount.CheckedChanged
        If chkProxyUse.Checked Then
            txtProxyUrl.Enabled = True
            txtProxyPort.Enabled = True
            chkProxyNeedAccount.Enabled = True
        Else
            txtProxyUrl.Enabled = False
            txtProxyPort.Enabled = False
            chkProxyNeedAccount.Enabled = False
        End If

        If chkProxyNeedAccount.Enabled Then
            If chkProxyNeedAccount.Checked Then
                txtProxyUserName.Enabled = True
                txtProxyPwd.Enabled = True
                txtProxyDomain.Enabled = True
            Else
                txtProxyUserName.Enabled = False
                txtProxyPwd.Enabled = False
                txtProxyDomain.Enabled = False
            End If
        Else
            txtProxyUserName.Enabled = False
            txtProxyPwd.Enabled = False
            txtProxyDomain.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds lvApps from LinkedApps and shows the licence state of each app. It also switches an
    ''' old-style licence installation over to new keys, and colours the licence button by the days
    ''' left before expiry.
    ''' </summary>
    Private Sub ShowAppsInList()
        lvApps.Columns.Clear()
        lvApps.Items.Clear()

        lvApps.Columns.Add(My.Resources.sColumnName)
        lvApps.Columns.Add(My.Resources.sColumnVersion)
        lvApps.Columns.Add(My.Resources.sColumnLicenceType)
        lvApps.Columns(0).Width = My.Settings.Column0Width
        lvApps.Columns(1).Width = My.Settings.Column1Width
        lvApps.Columns(2).Width = My.Settings.Column2Width

        Dim licApps As New List(Of String)

        For Each LnkApp As clsApp In LinkedApps.Apps
            Dim lvItem As New ListViewItem()

            lvItem.Text = LnkApp.Name

            ' The file is first looked for relative to the startup folder and then as Link stands.
            ' When it is found, its product version is written back into the entry and used for
            ' the licence check below.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\" & LnkApp.Link) Then
                Dim versionInfo = FileVersionInfo.GetVersionInfo(Application.StartupPath & "\" & LnkApp.Link)
                lvItem.SubItems.Add(versionInfo.ProductVersion.ToString)
                LnkApp.Version = versionInfo.ProductVersion.ToString
            ElseIf My.Computer.FileSystem.FileExists(LnkApp.Link) Then
                Dim versionInfo = FileVersionInfo.GetVersionInfo(LnkApp.Link)
                lvItem.SubItems.Add(versionInfo.ProductVersion.ToString)
                LnkApp.Version = versionInfo.ProductVersion.ToString
            Else
                lvItem.SubItems.Add(My.Resources.sAppNotFound)
            End If

            ' Only entries of type Application appear in the list. Other entries are still
            ' version-checked and stay in LinkedApps for StopAllProgs.
            If LnkApp.UpdateType = enUpdateType.Application Then
                melnedorLicencing.MajorVersion = CInt(LnkApp.Version.Split("."c)(0))
                If melnedorLicencing.Freischaltung(LnkApp.Name, "", "", "", "") Then
                    lvItem.SubItems.Add(My.Resources.sFullversion)
                    licApps.Add(LnkApp.Name)
                Else
                    lvItem.SubItems.Add(My.Resources.sDemoversion)
                End If
                lvApps.Items.Add(lvItem)
            End If
        Next

        ' When the licensing reports old hashing, the control code is read before and after
        ' switching OldHash off. Each licensed app is then re-keyed to the next relicensing date,
        ' and a text file with both codes and the new keys must be saved for the user.
        If melnedorLicencing.OldHash Then
            Dim sOldCode = melnedorLicencing.GetControlCode
            melnedorLicencing.OldHash = False
            Dim sNewCode = melnedorLicencing.GetControlCode
            Dim sNextDate As String = melnedorLicencing.GetNextRelicensingDate("now")
            For Each app As String In licApps
                melnedorLicencing.Freischaltung(app, melnedorLicencing.GetKey(app, sNextDate, ""), "Normal", sNextDate, "")
            Next
            Dim sInfo As String = ""

            Dim sFullList As String = ""
            For Each Lapp In licApps
                ' Each line pads the name with spaces to 17 characters so the keys line up. For
                ' example, a 9-letter name gets 8 spaces before the colon.
                sFullList &= $" {Lapp}{Space(17 - Lapp.Length)} : {melnedorLicencing.GetKey(Lapp, sNextDate, "")}" & vbNewLine
            Next
            sInfo = String.Format(My.Resources.sLicenseSwitchFileContents, My.Application.Info.Version.ToString, sOldCode, sNewCode, sNextDate, sFullList)
            MsgBox(My.Resources.sLicenseUpdateInfo, MsgBoxStyle.Exclamation, My.Resources.sLicenseSwitchTitle)
            Dim InfosaveFileDialog1 As New SaveFileDialog

            InfosaveFileDialog1.FileName = "SelraDorLicenseUpdate.txt"
            InfosaveFileDialog1.DefaultExt = "txt"
            InfosaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
            InfosaveFileDialog1.Title = My.Resources.sSaveLicenseSwitchInfoTitle
            Dim bSucess As Boolean = False
            ' The dialog is reopened until the file has actually been written. Cancelling only
            ' shows a hint, because this information is needed to carry the licences over.
            Do
                Try
                    If InfosaveFileDialog1.ShowDialog = DialogResult.OK Then
                        File.WriteAllText(InfosaveFileDialog1.FileName, sInfo)
                        bSucess = True
                    Else
                        MsgBox(My.Resources.sInfoFileSaveHint, MsgBoxStyle.Critical)
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Loop Until bSucess

            ' Opens the saved file in the program registered for .txt files so the user sees its
            ' contents right away.
            Process.Start(InfosaveFileDialog1.FileName)

        End If

        lblControlCode.Text = melnedorLicencing.GetControlCode.ToString
        lblExpiryDate.Text = melnedorLicencing.GetExpiryDate

        ' Fewer than 1 day left turns the button red and asks for relicensing.
        ' CountDaysToStringDate never returns less than 0, so an expired date lands here too.
        ' Fewer than 10 days is orange, and everything else is green with the count shown.
        If Not melnedorLicencing.GetExpiryDate = "" Then
            Dim iDays As Integer = CountDaysToStringDate(melnedorLicencing.GetExpiryDate)
            If iDays < 1 Then
                btnLicense.ForeColor = Color.DarkRed
                btnLicense.Text = My.Resources.sRelicensingNecessary
                lblExpiryDate.Text = My.Resources.sRelicensingNecessary
            ElseIf iDays < 10 Then
                btnLicense.ForeColor = Color.DarkOrange
                btnLicense.Text = My.Resources.sLicenses & String.Format(My.Resources.sRelicensingDaysLeft, iDays.ToString)
                lblExpiryDate.Text = melnedorLicencing.GetExpiryDate & String.Format(My.Resources.sRelicensingDaysLeft, iDays.ToString)
            Else
                btnLicense.ForeColor = Color.Green
                btnLicense.Text = My.Resources.sLicenses & String.Format(My.Resources.sRelicensingDaysLeft, iDays.ToString)
                lblExpiryDate.Text = melnedorLicencing.GetExpiryDate & String.Format(My.Resources.sRelicensingDaysLeft, iDays.ToString)
            End If
        End If

        lvApps.Items(0).Selected = True
    End Sub

    ''' <summary>
    ''' Parses a date written as day.month.year with dots and returns the whole days from now until
    ''' it. A target of today gives 0, tomorrow gives 1, and past dates are clamped to 0. Text that
    ''' is not in this shape makes CInt or the Date constructor throw.
    ''' </summary>
    Private Function CountDaysToStringDate(sDate As String) As Integer
        Dim iDay As Integer = CInt(Split(sDate, ".")(0))
        Dim iMonth As Integer = CInt(Split(sDate, ".")(1))
        Dim iYear As Integer = CInt(Split(sDate, ".")(2))
        Dim datTargetTime As New Date(iYear, iMonth, iDay)

        Dim iDeltaDate As Integer = DateDiff(DateInterval.Day, Now, datTargetTime)
        If iDeltaDate < 0 Then iDeltaDate = 0
        Return iDeltaDate
    End Function

    ''' <summary>
    ''' Writes LinkedApps to the same file LoadAppsInList would read: the Documents copy if it
    ''' exists, otherwise Apps.xml beside the program.
    ''' </summary>
    Public Sub SaveAppsinList()
        Dim sSaveLocation As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data\Apps.xml"
        If Not My.Computer.FileSystem.FileExists(sSaveLocation) Then
            sSaveLocation = Application.StartupPath & "\Apps.xml"
        End If
        Dim dataTextWriter As New StreamWriter(sSaveLocation)
        Dim datformat As New XmlSerializer(LinkedApps.GetType())
        datformat.Serialize(dataTextWriter, LinkedApps)
        dataTextWriter.Close()
    End Sub

    ''' <summary>
    ''' Reads LinkedApps from Documents\SelraDor\Data\Apps.xml if that file exists, otherwise from
    ''' Apps.xml in the startup folder. If neither exists, the StreamReader throws.
    ''' </summary>
    Public Sub LoadAppsInList()
        ' List aus xml Datei einlesen
        Dim sSaveLocation As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data\Apps.xml"
        If Not My.Computer.FileSystem.FileExists(sSaveLocation) Then
            sSaveLocation = Application.StartupPath & "\Apps.xml"
        End If
        Dim reader As New StreamReader(sSaveLocation)
        Dim x As New XmlSerializer(LinkedApps.GetType())
        LinkedApps = CType(x.Deserialize(reader), clsApps)
        reader.Close()
    End Sub

    ''' <summary>
    ''' Starts through the shell the Link of every entry whose Name equals the selected text. A
    ''' failure to start shows the not-found message with "%AppName" filled in.
    ''' </summary>
    Private Sub lstApplications_DoubleClick(sender As Object, e As EventArgs) Handles lvApps.DoubleClick
        Dim mSgMelnedorMgt As String = My.Resources.sCantFindProgram
        If lvApps.SelectedItems.Count > 0 Then
            Dim idx As Integer = lvApps.SelectedIndices(0)
            Dim AppName As String = lvApps.Items(idx).Text
            For Each obj In LinkedApps.Apps
                If obj.Name = AppName Then
                    Try
                        System.Diagnostics.Process.Start(obj.Link)
                    Catch ex As Exception
                        MsgBox(Replace(mSgMelnedorMgt, "%AppName", LinkedApps.Apps(idx).Name), MsgBoxStyle.Critical)
                    End Try
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected app's German or English info text, depending on whether the stored
    ''' culture is exactly "de-DE", followed by the double-click hint.
    ''' </summary>
    Private Sub lstApplications_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvApps.SelectedIndexChanged
        If lvApps.SelectedItems.Count > 0 Then
            Dim idx As Integer = lvApps.SelectedIndices(0)
            Dim AppName As String = lvApps.Items(idx).Text
            For Each obj In LinkedApps.Apps
                If obj.Name = AppName Then
                    If Language.GetCulture = "de-DE" Then
                        lblAppInfo.Text = obj.InfoDE & vbNewLine & My.Resources.sStartDblClickInfo
                    Else
                        lblAppInfo.Text = obj.InfoEN & vbNewLine & My.Resources.sStartDblClickInfo
                    End If
                End If
            Next
        End If
    End Sub
#Region "Language"

    ''' <summary>
    ''' The radio button is set before the overlay is made visible. Setting it fires
    ''' LanguageChanged, which hides grpLanguage, so making it visible afterwards keeps it on
    ''' screen.
    ''' </summary>
    Private Sub btnLanguage_Click(sender As Object, e As EventArgs) Handles btnLanguage.Click
        grpLanguage.Location = grpMain.Location
        If Application.CurrentCulture.ToString.Substring(0, 2) = "en" Then
            rbEnglish.Checked = True
        End If
        If Application.CurrentCulture.ToString.Substring(0, 2) = "de" Then
            rbGerman.Checked = True
        End If
        grpLanguage.Visible = True

    End Sub

    ''' <summary>
    ''' Fires for both radio buttons. When the checked language already matches the current culture,
    ''' nothing is stored and the overlay just closes. Otherwise the new language and culture are
    ''' set, and after the message the form closes and a new process starts.
    ''' </summary>
    Private Sub LanguageChanged(sender As Object, e As EventArgs) Handles rbGerman.CheckedChanged, rbEnglish.CheckedChanged
        Dim ResText As String = ""

        Dim Culture As String = Application.CurrentCulture.ToString.Substring(0, 2)

        If rbEnglish.Checked And Not Culture = "en" Then
            ResText = "SelraDor will restart now to change the language."
            Language.SetLanguage("en")
            My.Application.ChangeUICulture("en-US")
            My.Application.ChangeCulture("en-US")

        End If

        If rbGerman.Checked And Not Culture = "de" Then
            ResText = "SelraDor wird nun beendet und neu gestartet um die Sprache zu ändern."
            Language.SetLanguage("de")
            My.Application.ChangeUICulture("de-DE")
            My.Application.ChangeCulture("de-DE")
        End If

        grpLanguage.Visible = False

        If Not ResText = "" Then
            If MsgBoxResult.Ok = MsgBox(ResText, MsgBoxStyle.Information) Then
                ' Close runs FormClosing, with its settings save and exit confirmation.
                ' "Selrador.exe" is then started relative to the current directory, and End stops
                ' this process in any case.
                Me.Close()
                Process.Start("Selrador.exe")
                End
            End If
        End If

    End Sub

    Private Sub btnCancelLanguage_Click(sender As Object, e As EventArgs) Handles btnCancelLanguage.Click
        grpLanguage.Visible = False
    End Sub
#End Region

#Region "Licencing"

    ''' <summary>
    ''' Lists the same apps as lvApps, each with its stored licence code and licence state. A code
    ''' missing from the VB settings registry area shows the placeholder "XXXX-XXXX-XXXX-XXXX",
    ''' which the return and request handlers treat as "no licence".
    ''' </summary>
    Private Sub btnLicense_Click(sender As Object, e As EventArgs) Handles btnLicense.Click
        grpLicencing.Location = grpMain.Location
        grpLicencing.Visible = True

        lvLics.Clear()
        lvLics.Columns.Add(My.Resources.sColumnName)
        lvLics.Columns.Add(My.Resources.sColumnCode)
        lvLics.Columns.Add(My.Resources.sColumnLicenceType)
        lvLics.View = View.Details
        lvLics.Columns(0).Width = My.Settings.Column0Width
        lvLics.Columns(1).Width = My.Settings.Column1Width
        lvLics.Columns(2).Width = My.Settings.Column2Width

        Dim sLic As String

        For Each itm As ListViewItem In lvApps.Items()
            Dim lvItem As New ListViewItem()
            lvItem.Text = itm.Text
            sLic = GetSetting(AppName:="SelraDor", Section:="Licences", Key:=itm.Text, Default:="XXXX-XXXX-XXXX-XXXX")
            lvItem.SubItems.Add(sLic)
            ' Uses the version column of lvApps to set the major version before each check, so a
            ' row showing the not-found text would fail in CInt.
            melnedorLicencing.MajorVersion = CInt(itm.SubItems(1).Text.Split("."c)(0)) ' version
            If melnedorLicencing.Freischaltung(itm.Text, "", "", "", "") Then
                lvItem.SubItems.Add(My.Resources.sFullversion)
            Else
                lvItem.SubItems.Add(My.Resources.sDemoversion)
            End If
            lvLics.Items.Add(lvItem)
        Next

        If Not melnedorLicencing.GetExpiryDate = "" Then
            Dim iDays As Integer = CountDaysToStringDate(melnedorLicencing.GetExpiryDate)

            ' With fewer than 10 days to expiry, relicensing starts straight away as soon as the
            ' licence overlay opens.
            If iDays < 10 Then
                btnLoadLicFile_Click(sender, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the licences of the selected apps that have a real code. The disconnect code is
    ''' taken first, then each licence is overwritten with the key "X", and the user must save a
    ''' text file with both codes. Afterwards the change time is recorded and both lists are
    ''' rebuilt.
    ''' </summary>
    Private Sub btnDisconnectLicense_Click(sender As Object, e As EventArgs) Handles btnDisconnectLicense.Click

        Dim licensedApps As New List(Of String)
        For Each itm As ListViewItem In lvLics.SelectedItems
            Dim sApp As String = itm.Text
            If Not itm.SubItems(1).Text.Contains("XXXX") Then
                licensedApps.Add(sApp)
            End If
        Next

        If licensedApps.Count = 0 Then
            MsgBox(My.Resources.sNoLicenseSelected, MsgBoxStyle.Exclamation, My.Resources.sReturnLicenseTitle)
            Return
        End If

        If MsgBoxResult.No <> MsgBox(My.Resources.sReturnLicenseWarning, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, My.Resources.sReturnLicenseTitle) Then

            ' Must be read before the loop below invalidates the licences, so the code covers the
            ' apps as they were still licensed.
            Dim DisconnectCode As String = melnedorLicencing.GetDisconnectCode(licensedApps, "")
            Dim rreleasedList As String = ""
            For Each app In licensedApps
                rreleasedList &= "   " & app & vbCr & vbLf
                melnedorLicencing.Freischaltung(app, "X", "Normal", melnedorLicencing.GetExpiryDate, "")
            Next

            Dim info As String = ""

            info = String.Format(
        My.Resources.sReturnLicenseFileContent,
        My.Application.Info.Version.ToString,
        melnedorLicencing.GetControlCode,
        DisconnectCode,
        rreleasedList)

            MsgBox(My.Resources.sReturnLicenseInfo, MsgBoxStyle.Exclamation, My.Resources.sReturnLicenseTitle)
            Dim disconnectfileDialog1 As New SaveFileDialog

            disconnectfileDialog1.FileName = "SelraDorLicenseReturn.txt"
            disconnectfileDialog1.DefaultExt = "txt"
            disconnectfileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
            disconnectfileDialog1.Title = My.Resources.sReturnLicenseTitle
            Dim bSucess As Boolean = False
            ' As in ShowAppsInList, the save dialog repeats until the file is written, because the
            ' return text cannot be produced again once the licences are invalidated.
            Do
                Try
                    If disconnectfileDialog1.ShowDialog = DialogResult.OK Then
                        File.WriteAllText(disconnectfileDialog1.FileName, info)
                        bSucess = True
                    Else
                        MsgBox(My.Resources.sInfoFileSaveHint, MsgBoxStyle.Critical)
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Loop Until bSucess

            Process.Start(disconnectfileDialog1.FileName)
            ' Records the current time as the last licence change, so CheckLicChangeDate later
            ' rejects licence files stamped earlier than this return.
            WriteLicChangeDate()
            ShowAppsInList()
            btnLicense_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Stores a time stamp encrypted under HKCU\SOFTWARE\SecurePolicies\Faculty, value
    ''' "Encryption". With no argument it uses the current time in "dd.MM.yyyy HH:mm:ss", the same
    ''' layout CheckLicChangeDate parses. CreateSubKey opens the keys when they already exist.
    ''' </summary>
    Private Sub WriteLicChangeDate(Optional sDate As String = "")
        If sDate = "" Then
            sDate = Now.ToString("dd.MM.yyyy HH:mm:ss")
        End If
        Dim rkSoftware As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
        Dim rkShareware As Microsoft.Win32.RegistryKey = rkSoftware.CreateSubKey("SecurePolicies")
        Dim rkDat As Microsoft.Win32.RegistryKey = rkShareware.CreateSubKey("Faculty")

        rkDat.SetValue("Encryption", melnedorCrypt.Encrypt(sDate, "YOUR_REGISTRY_KEY")) '"Verschlüsselte Daten"
    End Sub

    ''' <summary>
    ''' Reads and decrypts the time stamp written by WriteLicChangeDate, returning "" when no value
    ''' is stored. Because CreateSubKey is used, the keys are created even on a read.
    ''' </summary>
    Private Function GetLicChangeDate() As String
        Dim rkSoftware As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
        Dim rkShareware As Microsoft.Win32.RegistryKey = rkSoftware.CreateSubKey("SecurePolicies")
        Dim rkDat As Microsoft.Win32.RegistryKey = rkShareware.CreateSubKey("Faculty")

        Dim sResult As String = CStr(rkDat.GetValue("Encryption"))

        If Not sResult Is Nothing Then
            Return melnedorCrypt.Decrypt(sResult, "YOUR_REGISTRY_KEY") '"Verschlüsselte Daten"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns True when no change time is stored yet, or when sDate is at or after the stored time
    ''' to the second. For example, a stored 10:00:00 against a given 09:59:59 on the same day gives
    ''' DateDiff -1 and False. Both strings must have the shape "dd.MM.yyyy HH:mm:ss", or the splits
    ''' and CInt throw.
    ''' </summary>
    Private Function CheckLicChangeDate(sDate As String) As Boolean
        Dim iDay As Integer
        Dim iMonth As Integer
        Dim iYear As Integer
        Dim iHour As Integer
        Dim iMin As Integer
        Dim iSek As Integer

        Dim sSubdate As String = sDate.Split(" "c)(0)
        Dim sSubTime As String = sDate.Split(" "c)(1)
        iDay = CInt(sSubdate.Split("."c)(0))
        iMonth = CInt(sSubdate.Split("."c)(1))
        iYear = CInt(sSubdate.Split("."c)(2))
        iHour = CInt(sSubTime.Split(":"c)(0))
        iMin = CInt(sSubTime.Split(":"c)(1))
        iSek = CInt(sSubTime.Split(":"c)(2))

        Dim datTargetTime As New Date(iYear, iMonth, iDay, iHour, iMin, iSek)

        Dim sLoadDate As String = GetLicChangeDate()

        If sLoadDate = "" Then
            Return True
        End If

        sSubdate = sLoadDate.Split(" "c)(0)
        sSubTime = sLoadDate.Split(" "c)(1)
        iDay = CInt(sSubdate.Split("."c)(0))
        iMonth = CInt(sSubdate.Split("."c)(1))
        iYear = CInt(sSubdate.Split("."c)(2))
        iHour = CInt(sSubTime.Split(":"c)(0))
        iMin = CInt(sSubTime.Split(":"c)(1))
        iSek = CInt(sSubTime.Split(":"c)(2))

        Dim datCheckTime As New Date(iYear, iMonth, iDay, iHour, iMin, iSek)

        If CInt(DateDiff(DateInterval.Second, datCheckTime, datTargetTime)) >= 0 Then
            Return True
        End If

        Return False
    End Function

    Private Sub CloseLicencing(sender As Object, e As EventArgs) Handles btnCloseLicencing.Click
        grpLicencing.Visible = False
    End Sub

    ''' <summary>
    ''' Yes downloads the current licence file from the server to the desktop and reads it. No lets
    ''' the user pick a local file. Both paths end in ReadLicFile.
    ''' </summary>
    Private Sub btnLoadLicFile_Click(sender As Object, e As EventArgs) Handles btnLoadLicFile.Click

        If MsgBoxResult.Yes = MsgBox(My.Resources.sRelicOnlineQuestion, vbYesNo + vbQuestion, My.Resources.sRelicTitle) Then
            ' direkt download link
            Dim sLocalFile As String = My.Computer.FileSystem.SpecialDirectories.Desktop & "\selrador.fsalic"
            Dim sDownloadLink As String = sMELNEDORServerURL & "/fileadmin/user_upload/selrador/selrador.fsalic"
            Dim sAnswer As String = downloadFile(sDownloadLink, sLocalFile)
            If "True" = sAnswer Then
                ReadLicFile(sLocalFile)
            Else
                MsgBox(sAnswer, MsgBoxStyle.Critical, "SelraDor Relicense")
            End If
        Else
            With OpenFileDialog1
                .FileName = "selrador.fsalic"
                .DefaultExt = ".melnedorLic"
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor"
                .Filter = My.Resources.sLicenceFileFilter

                If DialogResult.OK = OpenFileDialog1.ShowDialog Then
                    Dim fname As String = OpenFileDialog1.FileName
                    ReadLicFile(fname)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Accepts two licence file formats, XML containing "&lt;LicenceDocument" and encrypted text,
    ''' and applies every licence in the file. One message tells whether all succeeded. Both lists
    ''' are then rebuilt whatever the outcome.
    ''' </summary>
    Private Sub ReadLicFile(fname As String)
        Dim licDoc As New LicenceDocument

        If My.Computer.FileSystem.FileExists(fname) Then

            Dim sFileContent As String = IO.File.ReadAllText(fname)
            Dim bResult As Boolean = True

            If sFileContent.Contains("<LicenceDocument") Then

                Dim reader As New StreamReader(fname)
                Dim x As New XmlSerializer(licDoc.GetType())
                licDoc = CType(x.Deserialize(reader), LicenceDocument)

                reader.Close()

                ' A "Normal" licence without an expiry date is refused outright. Otherwise each
                ' entry is applied, and bResult stays True only if every Freischaltung call
                ' succeeds.
                If licDoc.LicenseType = "Normal" And licDoc.ExpiryDate = "" Then
                    bResult = False
                Else

                    For Each liccence In licDoc.Licences
                        Dim bReturn As Boolean = False
                        bReturn = melnedorLicencing.Freischaltung(liccence.Application, liccence.LicenceCode, licDoc.LicenseType, licDoc.ExpiryDate, "")
                        bResult = bResult And bReturn
                    Next
                End If
            ElseIf melnedorCrypt.Decrypt(System.Text.Encoding.UTF8.GetString(IO.File.ReadAllBytes(fname)), "YOUR_LICENCE_FILE_KEY") Is Nothing Then
                bResult = False
            Else


                Dim licCode As Byte() = IO.File.ReadAllBytes(fname)

                Dim licString As String() = melnedorCrypt.Decrypt(System.Text.Encoding.UTF8.GetString(licCode), "YOUR_LICENCE_FILE_KEY").Replace(vbNewLine, "|").Split("|"c)

                Dim cc As String = melnedorLicencing.GetControlCode
                Dim expDate As String = licString(0)
                Dim ws As String = licString(1)
                ' The first file ever read records its time stamp. Later files must carry a stamp
                ' no earlier than the stored one, so an older file cannot be applied again after a
                ' newer one or after a licence return.
                If GetLicChangeDate() = "" Then
                    WriteLicChangeDate(ws)
                Else
                    If CheckLicChangeDate(ws) Then
                        bResult = True
                    Else
                        bResult = False
                    End If
                End If
                If bResult Then
                    Dim bLicenceOK As Boolean = False
                    ' The expiry date must be at least one day ahead, since CountDaysToStringDate
                    ' returns 0 for today and for past dates.
                    If CountDaysToStringDate(expDate) > 0 Then
                        ' The loop stops one before the last element. With 5 elements, for
                        ' example, indices 2 and 3 are applied and index 4 is skipped.
                        For liccount = 2 To licString.Length - 2
                            Dim appname As String = licString(liccount).Split(";")(0)
                            Dim singleCC As String = licString(liccount).Split(";")(1)
                            Dim appMajorVersion As String = licString(liccount).Split(";")(2)
                            ' A line is applied only when its first field equals this machine's
                            ' control code. The second field is passed to GetKey and Freischaltung
                            ' as the application, and the third sets the major version for the
                            ' key.
                            If cc = appname Then
                                bLicenceOK = True
                                melnedorLicencing.MajorVersion = CInt(appMajorVersion)
                                Dim sLicence As String = melnedorLicencing.GetKey(singleCC, expDate, appname)
                                Dim bReturn As Boolean = False
                                bReturn = melnedorLicencing.Freischaltung(singleCC, sLicence, "Normal", expDate, ws)
                                bResult = bResult And bReturn
                            End If

                        Next
                        ' A file with no line for this machine's control code counts as a failure
                        ' even if its date checks passed.
                        If Not bLicenceOK Then
                            bResult = False
                        End If
                    Else
                        bResult = False
                    End If
                End If
            End If

            If bResult Then
                MsgBox(My.Resources.sLicenceFileOKmsg)
            Else
                MsgBox(My.Resources.sLicenceFileNoMatch)
            End If

            ShowAppsInList()
            btnLicense_Click(Me, Nothing)
        Else
            ' An empty name, as can arrive from an empty command line part, is ignored silently.
            ' Any other missing file asks the user to select one.
            If Not fname = "" Then MsgBox(My.Resources.sLicenceFileSelect)
        End If

    End Sub
#End Region

#Region "ShowINfo"

    ''' <summary>
    ''' Shows the splash form again, this time with its close button, as an about window.
    ''' </summary>
    Private Sub btnShowINfo_Click(sender As Object, e As EventArgs) Handles btnShowINfo.Click
        frmSplash.btnCloseWindow.Visible = True
        frmSplash.Show()
    End Sub
#End Region

    ''' <summary>
    ''' Builds a licence request for the selected apps that still show the "XXXX" placeholder. The
    ''' text is made from the control code, the version and the app list, and after confirmation it
    ''' is saved to a file and opened for the user to send.
    ''' </summary>
    Private Sub btnEmailRequestLic_Click(sender As Object, e As EventArgs) Handles btnEmailRequestLic.Click
        Dim listedPrograms As String = ""
        For Each itm As ListViewItem In lvLics.SelectedItems
            Dim sApp As String = itm.Text
            If itm.SubItems(1).Text.Contains("XXXX") Then
                listedPrograms &= "  " & sApp & vbCr & vbLf
            End If
        Next

        If listedPrograms = "" Then
            MsgBox(My.Resources.sNoLicenseSelected, MsgBoxStyle.Exclamation, My.Resources.sLicenseRequestTitle)
            Return
        End If

        Dim requestInfo As String = ""
        requestInfo = String.Format(My.Resources.sLicenseRequestFileContent, melnedorLicencing.GetControlCode, My.Application.Info.Version.ToString, listedPrograms)

        ' The resource text carries "{mods}" and "{vbCrLf}" placeholders, which are replaced here
        ' by the app list and line breaks. String.Format is not used for this text.
        Dim DialogText As String = My.Resources.sLicenseRequestInfo.Replace("{mods}", vbCr & vbLf & listedPrograms & vbCr & vbLf).Replace("{vbCrLf}", vbCr & vbLf)

        If MsgBoxResult.Yes = MsgBox(DialogText, CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, MsgBoxStyle), My.Resources.sLicenseRequestTitle) Then


            Dim requestFileDialog1 As New SaveFileDialog

            requestFileDialog1.FileName = "SelraDorLicenseRequest.txt"
            requestFileDialog1.DefaultExt = "txt"
            requestFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
            requestFileDialog1.Title = My.Resources.sReturnLicenseTitle
            Try
                If requestFileDialog1.ShowDialog = DialogResult.OK Then
                    File.WriteAllText(requestFileDialog1.FileName, requestInfo)
                    Process.Start(requestFileDialog1.FileName)
                Else
                    MsgBox(My.Resources.sInfoFileSaveHint, MsgBoxStyle.Critical, My.Resources.sLicenseRequestTitle)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If

    End Sub

    Private Sub btnCopyEMailAddr_Click(sender As Object, e As EventArgs)
        My.Computer.Clipboard.SetText(My.Resources.sEMailAddress)
    End Sub

    ''' <summary>
    ''' Hiding the group ends the wait loop in frmMain_Load and lets FormClosing proceed again.
    ''' </summary>
    Private Sub btnAcceptUserInfo_Click(sender As Object, e As EventArgs) Handles btnAcceptUserInfo.Click
        grpUserInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Runs a check on demand, whatever the stored update choice is.
    ''' </summary>
    Private Sub btnUpdateSearch_Click(sender As Object, e As EventArgs) Handles btnUpdateSearch.Click
        RunUpdateCheck()
    End Sub

    ''' <summary>
    ''' Opens the update info page on the current server, taking the English path when the stored
    ''' culture starts with "en" and the German path otherwise.
    ''' </summary>
    Private Sub lnkUpdateInfo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkUpdateInfo.LinkClicked
        Dim sLink As String = ""
        sLink = sMELNEDORServerURL & "/selrador/updates/"
        If Language.GetCulture.ToLower.Substring(0, 2) = "en" Then
            sLink = sMELNEDORServerURL & "/en/selrador/updates/"
        End If

        Process.Start(sLink)
    End Sub

    ''' <summary>
    ''' Both actions work on the selected rows, so they are enabled only while something is
    ''' selected.
    ''' </summary>
    Private Sub lvLics_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvLics.SelectedIndexChanged
        btnEmailRequestLic.Enabled = lvLics.SelectedItems.Count > 0
        btnDisconnectLicense.Enabled = lvLics.SelectedItems.Count > 0
    End Sub
End Class
