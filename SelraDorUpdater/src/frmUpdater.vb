Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Checks a remote update server for newer versions of locally installed programs and files, and
''' downloads the ones the user ticks into the program's start directory. The local list is read
''' from an XML file (user documents first, start directory as fallback) into LinkedApps; the
''' server's update.xml is downloaded to the temp folder and read into UpdatableApps. Check4Updates
''' matches the two lists by Name and writes status texts into UpdateVersion, which ShowAppsInList
''' displays and uses to set the ticks. Ticks flow through ItemCheck into bUserWantUpdate on the
''' server entries, and btnStartUpdate_Click downloads those entries through GetUpdateFile, copies
''' the results back by name and saves the local list. Proxy settings are read from the text boxes
''' at download time and persisted through My.Settings, with the password stored via Encrypt and
''' Decrypt.
''' </summary>
Public Class frmUpdater

    '-------------------------------------------------------------------
    'Declarations
    '-------------------------------------------------------------------
    Private LinkedApps As New clsApps
    ''' <summary>
    ''' Server-side list, replaced on each successful check; its entries are matched to LinkedApps
    ''' only by Name, and their bUserWantUpdate flags are what the update run acts on.
    ''' </summary>
    Private UpdatableApps As New clsApps
    ''' <summary>
    ''' Set once an update run starts; closing the form saves the trimmed local list only when this
    ''' is True.
    ''' </summary>
    Private bUpdateStarted As Boolean = False
    ''' <summary>
    ''' Raised by the download helpers and by the update run's catch block, and cleared at the start
    ''' of each run, so one failed download marks the whole run as failed while the remaining items
    ''' are still tried.
    ''' </summary>
    Private bError As Boolean = False
    ''' <summary>
    ''' Holds "de-DE", "en-US" or the first five characters of the current culture name; it chooses
    ''' the help file and the language of opened info pages.
    ''' </summary>
    Private Culture As String

    Public Sub New()
        ' Index 0 of the command line arguments is the executable path, so index 1 is the first
        ' real argument; without one the lookup fails, Resume Next skips it and Culture stays
        ' Nothing, which leads to the Else branch.
        On Error Resume Next
        Culture = Environment.GetCommandLineArgs()(1)
        If Culture = "de-DE" Then
            My.Application.ChangeUICulture("de-DE")
            My.Application.ChangeCulture("de-DE")
        ElseIf Culture = "en-US" Then
            My.Application.ChangeUICulture("en-US")
            My.Application.ChangeCulture("en-US")
        Else
            Dim sCulture As String = My.Application.Culture.ToString
            My.Application.UICulture.ToString()
            ' Only the first five characters are kept, so "fr-FR" stays "fr-FR" and later falls
            ' through to the English help file and the unchanged info link.
            Culture = sCulture.Substring(0, 5)
        End If

        InitializeComponent()

        ' Any culture other than "de-DE" gets the English help file.
        If Culture = "de-DE" Then
            Help.HelpNamespace = "Help\de\SelraDor.de.chm"
        Else
            Help.HelpNamespace = "Help\en\SelraDor.en.chm"
        End If
        ' Clearing and saving the flag right after Upgrade keeps later starts from running the
        ' upgrade again.
        If My.Settings.UpgradeRequired Then
            My.Settings.Upgrade()
            My.Settings.UpgradeRequired = False
            My.Settings.Save()
        End If
    End Sub

    '-------------------------------------------------------------------
    'Function ShowAppsInList
    '-------------------------------------------------------------------
    Private Sub ShowAppsInList()

        ' Columns and items are rebuilt from scratch on every call because the method runs again
        ' after each check and each update run.
        lvApps.Columns.Clear()
        lvApps.Items.Clear()

        lvApps.Columns.Add(My.Resources.sColumnName)
        lvApps.Columns.Add(My.Resources.sColumnVersion)
        lvApps.Columns.Add(My.Resources.sColumnUpdateVersion)

        ' Column widths come from user settings.
        lvApps.Columns.Item(0).Width = My.Settings.Column0Width
        lvApps.Columns.Item(1).Width = My.Settings.Column1Width
        lvApps.Columns.Item(2).Width = My.Settings.Column2Width

        For Each App As clsApp In LinkedApps.Apps
            Dim lvItem As New ListViewItem
            lvItem.Text = App.Name
            ' Info-file entries have no local binary, so a fixed label stands in for the version.
            If App.UpdateType = enUpdateType.InfoFile Then
                lvItem.SubItems.Add("InfoFile")
            Else
                ' The link is tried first relative to the start directory and then as given, so
                ' both relative and absolute links resolve; the version found is also written back
                ' into App.Version, which Check4Updates then compares against.
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\" & App.Link) = True Then
                    Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.StartupPath & "\" & App.Link)
                    lvItem.SubItems.Add(fvi.ProductVersion.ToString)
                    App.Version = fvi.ProductVersion.ToString
                Else
                    If My.Computer.FileSystem.FileExists(App.Link) = True Then
                        Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(App.Link)
                        lvItem.SubItems.Add(fvi.ProductVersion.ToString)
                        App.Version = fvi.ProductVersion.ToString
                    Else
                        lvItem.SubItems.Add(My.Resources.sAppNotFound)
                    End If
                End If
            End If
            ' UpdateVersion holds a status text set by Check4Updates or by the update run rather
            ' than a plain version number.
            lvItem.SubItems.Add(App.UpdateVersion)

            ' An entry is ticked unless its status is the no-update text, so entries with an empty
            ' or any other status start out ticked.
            If App.UpdateVersion = My.Resources.sAppNeedNoUpdate Then
                lvItem.Checked = False
            Else
                lvItem.Checked = True
            End If
            lvApps.Items.Add(lvItem)

        Next
        ' Assumes the list holds at least one app.
        lvApps.Items(0).Selected = True
        lvApps.Select()
    End Sub

    '-------------------------------------------------------------------
    'Function SaveAppsinList
    '-------------------------------------------------------------------
    Private Sub SaveAppsinList()
        Dim FileName As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data\Apps.xml"

        ' Per-session flags and download links are cleared before writing so the saved list
        ' carries no pending choices into the next start.
        For Each App As clsApp In LinkedApps.Apps
            App.bUserWantUpdate = False
            App.UpdateLink = Nothing
        Next

        ' Always writes to the documents folder, even when the list was first read from the start
        ' directory copy.
        Dim wr As New StreamWriter(FileName)
        Dim xs As New XmlSerializer(LinkedApps.GetType)
        xs.Serialize(wr, LinkedApps)
        wr.Close()
    End Sub

    '-------------------------------------------------------------------
    'Function LoadAppsIniList
    '-------------------------------------------------------------------
    Private Sub LoadAppsInList()
        Dim FileName As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelraDor\Data\Apps.xml"
        ' Falls back to the Apps.xml shipped in the start directory when the user has no saved
        ' copy yet.
        If My.Computer.FileSystem.FileExists(FileName) = False Then
            FileName = Application.StartupPath & "\Apps.xml"
        End If
        Dim sr As New StreamReader(FileName)
        Dim xs As New XmlSerializer(LinkedApps.GetType)
        ' Replaces LinkedApps with a new object, so entries added to the old list during a check
        ' (new apps from the server) are discarded.
        LinkedApps = CType(xs.Deserialize(sr), clsApps)
        sr.Close()
    End Sub

    Private Sub chkLocalHost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLocalHost.CheckedChanged
        ' Switches the server between a local test server and the public update server.
        If chkLocalHost.Checked Then
            txtUpdateServer.Text = "http://localhost/updates"
        Else
            txtUpdateServer.Text = "http://www.updates.example/fileadmin/user_upload/SelraDor/updates"
        End If
    End Sub

    '-------------------------------------------------------------------
    'SUB:frmMain_Load
    '-------------------------------------------------------------------
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The server address field and the localhost switch are shown only when a debug marker
        ' file exists.
        If My.Computer.FileSystem.FileExists("c:\tmp\debug.txt") Then
            Label14.Visible = True
            txtUpdateServer.Visible = True
            chkLocalHost.Visible = True
        End If

        txtUpdateServer.Text = My.Settings.UpdateServer
        chkProxyUse.Checked = My.Settings.ProxyUse
        txtProxyPort.Text = My.Settings.ProxyPort
        txtProxyUrl.Text = My.Settings.ProxyUrl
        chkProxyNeedAccount.Checked = My.Settings.ProxyNeedAccount
        txtProxyUserName.Text = My.Settings.ProxyName
        ' Decrypt returns Nothing if the stored text cannot be decoded or decrypted.
        txtProxyPwd.Text = Decrypt(My.Settings.ProxyPwd, "CHANGE_ME_PASSPHRASE")
        txtProxyDomain.Text = My.Settings.ProxyDomain

        ' Check4Updates reloads and redraws the list itself; this first pass fills the list before
        ' the network request starts.
        LoadAppsInList()
        ShowAppsInList()
        lblUpdateInfo.Text = My.Resources.sCheck4UpdatesInfo
        Me.Text = Me.Text & My.Application.Info.Version.ToString
        Check4Updates()
    End Sub

    '-------------------------------------------------------------------
    'SUB:frmMain_FormClosing
    '-------------------------------------------------------------------
    Private Sub frmUpdater_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Stored before the entries are trimmed so the next start uses the same server.
        My.Settings.UpdateServer = txtUpdateServer.Text

        ' A separate collection gathers the entries to remove, because removing from
        ' LinkedApps.Apps while it is being enumerated would break the enumeration.
        Dim Apps As New Collection

        'Alle Inhalte der unterschiedlichen Objekte löschen
        For Each App As clsApp In LinkedApps.Apps
            ' File and InfoFile entries are removed, and every remaining entry has its update
            ' fields cleared before any save.
            If App.UpdateType = enUpdateType.File Then
                Apps.Add(App)
            ElseIf App.UpdateType = enUpdateType.InfoFile Then
                Apps.Add(App)
            End If
            App.UpdateLink = ""
            App.UpdateVersion = ""
            App.bUserWantUpdate = False
        Next
        'Kopierte und bearbeitete Files und Applicaitions aus LinkedApps entfernen
        'Die verbleibenden Objekte sind die ExTools
        For Each App As clsApp In Apps
            LinkedApps.Apps.Remove(App)
        Next
        ' The trimmed list is written only after an update run; otherwise the changes stay in
        ' memory and are lost on exit.
        If bUpdateStarted = True Then
            SaveAppsinList()
        End If

        Try
            ' A missing temp file or a failed delete is ignored so closing never fails here.
            My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\update.xml")
        Catch ex As Exception

        End Try
    End Sub


    '-------------------------------------------------------------------
    'SUB:Check4Apdates
    '-------------------------------------------------------------------
    Private Sub Check4Updates()
        Dim updateFileLink As String
        Dim updateFile As String
        Dim bServerVersionFound As Boolean
        Dim bUpdateFound As Boolean

        ' Downloaded to the temp folder; whether that file exists afterwards is the only sign used
        ' below to tell if the server was reached.
        updateFileLink = txtUpdateServer.Text & "/update.xml"
        updateFile = My.Computer.FileSystem.SpecialDirectories.Temp & "\update.xml"

        ' Removing an old copy first keeps a stale file from a previous run from being mistaken
        ' for a fresh download.
        If My.Computer.FileSystem.FileExists(updateFile) Then
            My.Computer.FileSystem.DeleteFile(updateFile)
        End If
        ' The address is round-tripped through settings so the field and the stored value match
        ' before the download reads the field.
        My.Settings.UpdateServer = txtUpdateServer.Text
        txtLogging.Text = ""
        txtUpdateServer.Text = My.Settings.UpdateServer
        ' Reloading from disk resets every UpdateVersion and drops new-app entries added by an
        ' earlier check.
        LoadAppsInList()
        ShowAppsInList()
        ' Lets the list and label repaint before the blocking download below.
        Application.DoEvents()
        lblUpdateInfo.ForeColor = Label14.ForeColor
        lblUpdateInfo.Text = My.Resources.sCheck4Server
        My.Application.DoEvents()
        Cursor = Cursors.WaitCursor
        GetUpdateFile(updateFileLink, updateFile)
        Cursor = Cursors.Default
        If My.Computer.FileSystem.FileExists(updateFile) = True Then
            lblUpdateInfo.Text = My.Resources.sIsChecking
            Dim sr As New StreamReader(updateFile)
            Dim xs As New XmlSerializer(UpdatableApps.GetType)
            ' Malformed XML raises InvalidOperationException; the method then exits before
            ' enabling checkboxes, and the list shown stays the one drawn above.
            Try
                UpdatableApps = CType(xs.Deserialize(sr), clsApps)
            Catch ex As InvalidOperationException
                lblUpdateInfo.Text = "Error"
                txtLogging.Text = ex.Message & vbNewLine & txtLogging.Text
                Exit Sub
            Finally
                sr.Close()
            End Try
            bServerVersionFound = False
            bUpdateFound = False

            'Updateversion löschen
            For Each InstalledApp As clsApp In LinkedApps.Apps
                ' Cleared so the "only set if empty" rule below starts fresh for every installed
                ' entry.
                InstalledApp.UpdateVersion = ""
            Next
            'Vergleich der Apps auf dem Server mit der lokalen Appslist
            For Each UpdateableApp As clsApp In UpdatableApps.Apps
                bServerVersionFound = False

                ' Entries are matched by Name only; the inner loop stops at the first local match.
                For Each InstalledApp As clsApp In LinkedApps.Apps
                    'Wenn die ExTools auf dem Server zu sehen sind
                    'Version prüfen
                    If UpdateableApp.Name = InstalledApp.Name Then

                        bServerVersionFound = True
                        ' Application and MainApplication entries compare against the version
                        ' ShowAppsInList read from the local file.
                        If UpdateableApp.UpdateType = enUpdateType.Application Or UpdateableApp.UpdateType = enUpdateType.MainApplication Then
                            'Infotext anpassen
                            If UpdateableApp.InfoDE <> "" Then
                                InstalledApp.InfoDE = UpdateableApp.InfoDE
                            End If
                            If UpdateableApp.InfoEN <> "" Then
                                InstalledApp.InfoEN = UpdateableApp.InfoEN
                            End If
                            ' An entry offered earlier as new carries the new-app text as its
                            ' version; replacing it with "0" lets CompareVersions parse it, so any
                            ' server version above 0 counts as newer.
                            InstalledApp.Version = Replace(InstalledApp.Version, My.Resources.sNewAppInfo, "0")
                            ' Example: server "1.2.10" against local "1.2.9" compares 10 with 9 in
                            ' the third part and returns 1, so an update is needed; "1.2" against
                            ' "1.2.0" returns 0, so none is needed.
                            If CompareVersions(UpdateableApp.UpdateVersion.ToString, InstalledApp.Version.ToString) <= 0 Then
                                UpdateableApp.UpdateVersion = My.Resources.sAppNeedNoUpdate
                                ' Writes the no-update status only if nothing was set yet, so a
                                ' needed update flagged by another server entry with the same name
                                ' is not overwritten.
                                If InstalledApp.UpdateVersion = "" Then
                                    InstalledApp.UpdateVersion = UpdateableApp.UpdateVersion
                                End If
                            Else
                                bUpdateFound = True
                                UpdateableApp.UpdateVersion = My.Resources.sUpdateNeeded
                                InstalledApp.UpdateVersion = My.Resources.sUpdateNeeded
                                txtLogging.Text = My.Resources.sUpdateNeeded & " : " & UpdateableApp.Link & vbNewLine & _
                                                  txtLogging.Text
                            End If
                        ElseIf UpdateableApp.UpdateType = enUpdateType.File Then
                            'Wenn es ein File ist, Version vergleichen
                            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\" & UpdateableApp.Link) = True Then
                                Try
                                    If CompareVersions(UpdateableApp.UpdateVersion, FileVersionInfo.GetVersionInfo(Application.StartupPath & "\" & UpdateableApp.Link).ProductVersion.ToString) <= 0 Then
                                        UpdateableApp.UpdateVersion = My.Resources.sAppNeedNoUpdate
                                        If InstalledApp.UpdateVersion = "" Then
                                            InstalledApp.UpdateVersion = UpdateableApp.UpdateVersion
                                        End If
                                    Else
                                        bUpdateFound = True
                                        UpdateableApp.UpdateVersion = My.Resources.sUpdateNeeded
                                        InstalledApp.UpdateVersion = My.Resources.sUpdateNeeded
                                        txtLogging.Text = My.Resources.sUpdateNeeded & " : " & UpdateableApp.Link & vbNewLine & _
                                                       txtLogging.Text
                                    End If
                                Catch ex As Exception
                                    'Version aus dem UpdateableApps anpassen
                                    Dim Version() As String
                                    ReDim Version(5)
                                    ' Falls back to a date: the first space-separated token of the
                                    ' server version is split on dots and read as year.month.day,
                                    ' and only its first three parts are used.
                                    Version = Split(Split(UpdateableApp.UpdateVersion, " ")(0), ".")
                                    Dim LocalVersion As Date
                                    With My.Computer.FileSystem.GetFileInfo(Application.StartupPath & "\" & UpdateableApp.Link).LastWriteTime
                                        'Date ohne Zeit erstellen
                                        LocalVersion = New Date(.Year, .Month, .Day)
                                    End With
                                    'Date ohne Zeit erstellen
                                    Dim ServerVersion As Date = New Date(CInt(Version(0)), CInt(Version(1)), CInt(Version(2)))

                                    ' An update is needed only when the server date is later than
                                    ' the file's last write date.
                                    If ServerVersion <= LocalVersion Then
                                        UpdateableApp.UpdateVersion = My.Resources.sAppNeedNoUpdate
                                        If InstalledApp.UpdateVersion = "" Then
                                            InstalledApp.UpdateVersion = UpdateableApp.UpdateVersion
                                        End If
                                    Else
                                        bUpdateFound = True
                                        UpdateableApp.UpdateVersion = My.Resources.sUpdateNeeded
                                        InstalledApp.UpdateVersion = My.Resources.sUpdateNeeded
                                        txtLogging.Text = My.Resources.sUpdateNeeded & " : " & UpdateableApp.Link & vbNewLine & _
                                                          txtLogging.Text
                                    End If
                                End Try
                            Else
                                'Wenn lokal die Datei gar nicht existiert updaten
                                bUpdateFound = True
                                'falsche Info wärend der Entwicklung
                                If Not InstalledApp.Version = My.Resources.sNewAppInfo Then
                                    InstalledApp.UpdateVersion = My.Resources.sFileIsMissing
                                    txtLogging.Text = My.Resources.sFileIsMissing & " : " & UpdateableApp.Link & vbNewLine & _
                                                      txtLogging.Text
                                End If
                            End If
                        End If
                        Exit For
                    End If
                Next
                'Wenn auf dem Server noch Updates sichtbar sind, welche lokal nicht sind
                If bServerVersionFound = False Then
                    If UpdateableApp.UpdateType = enUpdateType.File Then
                        ' File entries are still compared against a file of that name in the start
                        ' directory; if the file is absent an update is reported without a log
                        ' line.
                        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\" & UpdateableApp.Link) = True Then
                            If CompareVersions(UpdateableApp.UpdateVersion, FileVersionInfo.GetVersionInfo(Application.StartupPath & "\" & UpdateableApp.Link).ProductVersion.ToString) <= 0 Then
                                UpdateableApp.UpdateVersion = My.Resources.sAppNeedNoUpdate
                            Else
                                bUpdateFound = True
                                txtLogging.Text = My.Resources.sNewAppInfo & " : " & UpdateableApp.Link & vbNewLine & _
                                                  txtLogging.Text
                            End If
                        Else
                            bUpdateFound = True
                        End If
                    ElseIf UpdateableApp.UpdateType = enUpdateType.Application Then
                        ' A new application is added to LinkedApps so it appears in the list and
                        ' can be ticked; btnStartUpdate_Click drops it again if the user leaves it
                        ' unticked.
                        UpdateableApp.Version = My.Resources.sNewAppInfo
                        LinkedApps.Apps.Add(UpdateableApp)
                        bUpdateFound = True
                        txtLogging.Text = My.Resources.sNewAppInfo & " : " & UpdateableApp.Link & vbNewLine & _
                                  txtLogging.Text
                    ElseIf UpdateableApp.UpdateType = enUpdateType.InfoFile Then
                        ' Info pages are opened in the browser instead of downloaded; en-US swaps
                        ' ".html" for ".en.html", and every other culture uses the link unchanged.
                        Dim s As String
                        s = UpdateableApp.UpdateLink
                        If Culture = "de-DE" Then
                            s = UpdateableApp.UpdateLink
                        ElseIf Culture = "en-US" Then
                            s = UpdateableApp.UpdateLink.Replace(".html", ".en.html")
                        End If
                        MsgBox(My.Resources.sReadInfoInfo, MsgBoxStyle.Information)
                        Process.Start(txtUpdateServer.Text & "/" & s)
                    End If
                End If
            Next
            ' The start button is enabled only when at least one entry needs an update, is missing
            ' locally or is new.
            If bUpdateFound = True Then
                btnStartUpdate.Enabled = True
                lblUpdateInfo.Text = My.Resources.sStartUpdatesInfo
            Else
                lblUpdateInfo.Text = My.Resources.sAppNeedNoUpdate
            End If
        Else
            ' Reached when the download left no file, whatever the cause.
            lblUpdateInfo.Text = "Server nicht gefunden"
        End If
        ' Checkboxes are switched on before the redraw so ShowAppsInList's tick states become
        ' visible.
        lvApps.CheckBoxes = True
        ShowAppsInList()
    End Sub

    '-------------------------------------------------------------------
    'SUB:btnStartUpdate_Click
    '-------------------------------------------------------------------
    Private Sub btnStartUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartUpdate.Click
        ' Only the server base address; GetUpdateFileInStartupPath appends each entry's
        ' UpdateLink.
        Dim updateFileLink = txtUpdateServer.Text
        Dim sUpdateStatus As String

        lblUpdateInfo.Text = My.Resources.sUpdateRuningInfo
        bUpdateStarted = True
        bError = False
        Try
            ' bUserWantUpdate was set from the list ticks by ItemCheck; entries whose status is
            ' the no-update text are skipped even when ticked.
            For Each UpdateableApp As clsApp In UpdatableApps.Apps
                If UpdateableApp.bUserWantUpdate = True Then
                    'Für die im Updateserver konfigurierten Updates
                    If Not UpdateableApp.UpdateVersion = My.Resources.sAppNeedNoUpdate Then
                        If UpdateableApp.UpdateType = enUpdateType.Application Or UpdateableApp.UpdateType = enUpdateType.MainApplication Then
                            Cursor = Cursors.WaitCursor
                            ' The returned status (download success text or exception message)
                            ' replaces UpdateVersion and is later copied to the local entry and
                            ' shown in the list.
                            sUpdateStatus = GetUpdateFileInStartupPath(updateFileLink, UpdateableApp.UpdateLink)
                            UpdateableApp.UpdateVersion = sUpdateStatus
                            Cursor = Cursors.Default

                        ElseIf UpdateableApp.UpdateType = enUpdateType.File Then
                            Cursor = Cursors.WaitCursor
                            sUpdateStatus = GetUpdateFileInStartupPath(updateFileLink, UpdateableApp.UpdateLink)
                            UpdateableApp.UpdateVersion = sUpdateStatus
                            Cursor = Cursors.Default

                        ElseIf UpdateableApp.UpdateType = enUpdateType.InfoFile Then
                            'Do nothing
                        End If
                    End If
                Else
                    ' Unticked applications that were only offered as new are removed from
                    ' LinkedApps so they are not saved as installed.
                    If UpdateableApp.UpdateType = enUpdateType.Application Then
                        If UpdateableApp.Version = My.Resources.sNewAppInfo Then
                            LinkedApps.Apps.Remove(UpdateableApp)
                        End If
                    End If
                End If
                ' Keeps the form responsive between downloads.
                Application.DoEvents()

            Next

            'Neue Updateinfo in die LocalAppsList schreiben
            For Each UpdatableApp As clsApp In UpdatableApps.Apps
                For Each LocalApp As clsApp In LinkedApps.Apps
                    If LocalApp.Name = UpdatableApp.Name Then
                        LocalApp.UpdateVersion = UpdatableApp.UpdateVersion
                    End If
                Next
            Next
        Catch ex As Exception
            bError = True
        End Try

        If bError = True Then
            txtLogging.Text = My.Resources.sUpdateFinishedError & vbNewLine & txtLogging.Text
            lblUpdateInfo.Text = My.Resources.sUpdateFinishedError
            lblUpdateInfo.ForeColor = Color.Red
        Else
            txtLogging.Text = My.Resources.sUpdateFinishedOK & vbNewLine & txtLogging.Text
            lblUpdateInfo.Text = My.Resources.sUpdateFinishedOK
            lblUpdateInfo.ForeColor = Color.DarkGreen
        End If
        ' Saving and then reloading makes the list show exactly what was written to disk.
        SaveAppsinList()
        LoadAppsInList()
        ' Checkboxes are turned off so the finished list can no longer be ticked until the next
        ' check.
        lvApps.CheckBoxes = False
        ShowAppsInList()
        btnStartUpdate.Enabled = False
    End Sub

    '-------------------------------------------------------------------
    'SUB:GetUpdateFileInStartupPath
    '-------------------------------------------------------------------
    Private Function GetUpdateFileInStartupPath(ByVal serverLink As String, ByVal updateLink As String) As String
        ' The target is always under the start directory.
        Dim targetFile As String = Application.StartupPath & "\" & updateLink
        ' The trailing separator makes the prefix test exact: a start directory "C:\App" gives
        ' "C:\App\", so a sibling folder "C:\AppX" does not pass.
        Dim basePath As String = Path.GetFullPath(Application.StartupPath).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        ' A link such as "..\x.dll" resolves outside the start directory, fails this test and is
        ' logged as an error without being downloaded.
        If Path.GetFullPath(targetFile).StartsWith(basePath, StringComparison.OrdinalIgnoreCase) Then
            Return GetUpdateFile(serverLink & "/" & updateLink, targetFile)
        End If
        bError = True
        txtLogging.Text = "Error : " & updateLink & " " & vbNewLine & txtLogging.Text
        Return "Error"
    End Function

    '-------------------------------------------------------------------
    'SUB:GetUpdateFile
    '-------------------------------------------------------------------
    Private Function GetUpdateFile(ByVal updLink As String, ByVal updFile As String) As String
        Dim sRetStatus As String
        Dim fnl As FileStream = Nothing
        Dim WebRequestObject As System.Net.WebResponse = Nothing

        Try

            ' Links not ending in "update.xml" or "Information.html" get ".dnl" added only on the
            ' server side; for example, "tools/a.dll" is fetched as "tools/a.dll.dnl" but saved
            ' locally as a.dll. Links shorter than ten characters make Substring throw, which the
            ' general Catch reports as an error.
            If updLink.Substring(updLink.Length - 10) <> "update.xml" Then
                If updLink.Substring(updLink.Length - 16) <> "Information.html" Then
                    updLink = updLink & ".dnl"
                End If
            End If

            Dim resultStream As System.IO.Stream
            Dim result_BinReader As System.IO.BinaryReader
            Dim webRequest As System.Net.WebRequest

            webRequest = System.Net.WebRequest.Create(updLink)
            ' The proxy comes from the text boxes, not from saved settings, so values edited but
            ' not saved in the proxy panel are still used.
            If chkProxyUse.Checked Then
                Dim wp As New System.Net.WebProxy("http://" & txtProxyUrl.Text & ":" & txtProxyPort.Text)
                If chkProxyNeedAccount.Checked Then
                    wp.Credentials = New System.Net.NetworkCredential(txtProxyUserName.Text, txtProxyPwd.Text, txtProxyDomain.Text)
                End If
                webRequest.Proxy = wp
            Else
                ' Without an explicit proxy, the system proxy is used with the current Windows
                ' user's credentials.
                webRequest.Proxy = System.Net.WebRequest.GetSystemWebProxy()
                webRequest.Proxy.Credentials = System.Net.CredentialCache.DefaultCredentials
            End If
            WebRequestObject = webRequest.GetResponse()
            resultStream = WebRequestObject.GetResponseStream()
            'read from response, write to file
            result_BinReader = New BinaryReader(resultStream)
            ' A target path naming the updater's own executable is redirected to a New_ prefixed
            ' file, so the running updater is not overwritten.
            updFile = updFile.Replace("SelraDorUpdater", "New_SelraDorUpdater")
            ' FileMode.Create overwrites any existing file at the target.
            fnl = New FileStream(updFile, FileMode.Create)
            Dim dataLength As Long = WebRequestObject.ContentLength
            Dim pos As Long = 1
            ' When the server sends no length (ContentLength -1) the whole stream is copied, and
            ' the loop below is skipped because pos 1 is greater than -1.
            If dataLength < 0 Then resultStream.CopyTo(fnl)
            ' With a known length exactly that many bytes are written, one at a time; for a length
            ' of 3, pos runs 1, 2, 3.
            While pos <= dataLength
                'Downloaddata in File schreiben
                fnl.WriteByte(result_BinReader.ReadByte)
                pos += 1
            End While
            fnl.Flush()
            sRetStatus = My.Resources.sUpdateDownloadedOkInfo
        Catch Ex As System.Net.WebException
            lblUpdateInfo.Text = "Error"
            sRetStatus = Ex.Message & vbNewLine
            bError = True
        Catch ex As Exception
            sRetStatus = ex.Message & vbNewLine
            bError = True
        Finally
            ' The file and the response are closed on every path, including failures.
            If fnl IsNot Nothing Then
                fnl.Close()
            End If
            If WebRequestObject IsNot Nothing Then
                WebRequestObject.Close()
            End If
        End Try
        ' The logged path has ".dnl" removed and slashes normalized to backslashes for display.
        txtLogging.Text = sRetStatus & " : " & updFile.Replace(".dnl", "").Replace("/", "\").Replace("\\", "\") & " " & vbNewLine & txtLogging.Text
        Return sRetStatus
    End Function

    '-------------------------------------------------------------------
    'SUB:ItemCheck
    '-------------------------------------------------------------------
    Private Sub ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvApps.ItemCheck
        Dim strName As String
        ' The list row is matched to server entries by its Name text.
        strName = lvApps.Items(e.Index).Text
        For Each App As clsApp In UpdatableApps.Apps
            If App.Name = strName Then
                ' ItemCheck fires before the item's state changes, so the new state is taken from
                ' e.NewValue instead of the item.
                If e.NewValue = CheckState.Checked Then
                    App.bUserWantUpdate = True
                Else
                    App.bUserWantUpdate = False
                End If
            End If
        Next
    End Sub

    '-------------------------------------------------------------------
    'SUB:lvApps_SelectedIndexChanged
    '-------------------------------------------------------------------
    Private Sub lvApps_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvApps.ItemChecked
        ' Runs after each tick change and enables the start button only while at least one row is
        ' ticked.
        btnStartUpdate.Enabled = False
        For Each il As ListViewItem In lvApps.Items
            If il.Checked Then
                btnStartUpdate.Enabled = True
            End If
        Next

    End Sub

    '-------------------------------------------------------------------
    'SUB:btnProxy_Click
    '-------------------------------------------------------------------
    Private Sub btnProxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProxy.Click
        ' The proxy panel is laid over the whole form width.
        grpProxySettings.Location = New Point(0, 0)
        grpProxySettings.Width = Me.Width
        grpProxySettings.Visible = True

        ' Fields are refilled from saved settings so edits from a cancelled session are discarded.
        chkProxyUse.Checked = My.Settings.ProxyUse
        txtProxyPort.Text = My.Settings.ProxyPort
        txtProxyUrl.Text = My.Settings.ProxyUrl
        chkProxyNeedAccount.Checked = My.Settings.ProxyNeedAccount
        txtProxyUserName.Text = My.Settings.ProxyName
        txtProxyPwd.Text = Decrypt(My.Settings.ProxyPwd, "CHANGE_ME_PASSPHRASE")
        txtProxyDomain.Text = My.Settings.ProxyDomain
    End Sub

    Private Sub chkProxyUse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProxyUse.CheckedChanged, chkProxyNeedAccount.CheckedChanged
        ' Account fields are enabled only when both the proxy and the account option are ticked.
        If chkProxyUse.Checked Then
            txtProxyUrl.Enabled = True
            txtProxyPort.Enabled = True
            chkProxyNeedAccount.Enabled = True
        Else
            txtProxyUrl.Enabled = False
            txtProxyPort.Enabled = False
            chkProxyNeedAccount.Enabled = False
        End If
        If chkProxyNeedAccount.Enabled = True Then
            If chkProxyNeedAccount.Checked = True Then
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

    Private Sub btnProxySaveData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProxySaveData.Click
        My.Settings.ProxyUse = chkProxyUse.Checked
        My.Settings.ProxyNeedAccount = chkProxyNeedAccount.Checked
        My.Settings.ProxyName = txtProxyUserName.Text
        ' The password is stored only in encrypted form; Encrypt returns Nothing if encryption
        ' fails.
        My.Settings.ProxyPwd = Encrypt(txtProxyPwd.Text, "CHANGE_ME_PASSPHRASE")
        My.Settings.ProxyUrl = txtProxyUrl.Text
        My.Settings.ProxyPort = txtProxyPort.Text
        My.Settings.ProxyDomain = txtProxyDomain.Text

        grpProxySettings.Visible = False
    End Sub

    Private Sub btnProxyCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProxyCancel.Click
        ' Nothing is written to settings, but edited field values stay in the boxes and are used
        ' by downloads until the panel is opened again.
        grpProxySettings.Visible = False
    End Sub

    Public Function Encrypt(ByVal input As String, ByVal pass As String) As String
        ' Rijndael uses its default 128-bit block with ECB mode; the output is Base64 text.
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim HashMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim encrypted As String = ""
        Try
            Dim hash(31) As Byte
            ' The 16-byte MD5 hash of the passphrase is copied twice into a 32-byte array, which
            ' becomes the key; Decrypt derives its key in the same way so the two match.
            Dim temp() As Byte = HashMD5.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim AesEncrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateEncryptor
            Dim Buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(input)
            encrypted = Convert.ToBase64String(AesEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return encrypted
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function Decrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim HashMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim decrypted As String = ""
        Try
            Dim hash(31) As Byte
            Dim temp() As Byte = HashMD5.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = Security.Cryptography.CipherMode.ECB
            Dim AesDecrypter As System.Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            ' Input that is not valid Base64, or that was encrypted with a different key, makes
            ' this block throw, and the method then returns Nothing.
            Dim Buffer As Byte() = Convert.FromBase64String(input)
            decrypted = System.Text.Encoding.UTF8.GetString(AesDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return decrypted
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function CompareVersions(ByVal v1 As String, ByVal v2 As String) As Integer
        ' Versions are split on dots and compared part by part as numbers, so "10" ranks above
        ' "9", unlike a plain text comparison.
        Dim p1() As String = v1.Split("."c)
        Dim p2() As String = v2.Split("."c)
        ' Missing trailing parts count as 0, so "1.2" equals "1.2.0"; a non-numeric part makes
        ' CLng throw, and that reaches the caller.
        For i As Integer = 0 To Math.Max(p1.Length, p2.Length) - 1
            Dim n1 As Long = 0
            Dim n2 As Long = 0
            If i < p1.Length Then n1 = CLng(p1(i))
            If i < p2.Length Then n2 = CLng(p2(i))
            ' Returns -1, 0 or 1 from Long.CompareTo at the first part that differs.
            If n1 <> n2 Then Return n1.CompareTo(n2)
        Next
        Return 0
    End Function

    Private Sub frmUpdater_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Starts a helper executable from the application directory each time the form is shown.
        Process.Start(My.Application.Info.DirectoryPath & "\SelraDorRenamer.exe")
    End Sub

    Private Sub grpProxySettings_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpProxySettings.Enter

    End Sub

    '-------------------------------------------------------------------
    'SUB:btnCheck4Updates_Click
    '-------------------------------------------------------------------
    Private Sub btnCheck4Updates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck4Updates.Click
        ' Runs the full check again, which reloads the local list from disk first.
        Check4Updates()
    End Sub

End Class
