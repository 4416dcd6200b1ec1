Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' The renamer works on the folder its own exe lies in, so each test loads a copy of
''' SelraDorRenamer.exe from a temp folder that also holds the updater files.
''' </summary>
Public Class RenamerTests

    ''' <summary>
    ''' Copies the assembly holding frmRenamer into the folder under the name SelraDorRenamer.exe,
    ''' then loads that copy with Assembly.LoadFile and creates the form by its type name, so the
    ''' instance comes from the file in the temp folder. It is handed back only as a Form, and every
    ''' test reaches its members by reflection.
    ''' </summary>
    Private Shared Function NewRenamerIn(folder As String) As Form
        Dim exe As String = Path.Combine(folder, "SelraDorRenamer.exe")
        File.Copy(GetType(SelraDorRenamer.frmRenamer).Assembly.Location, exe)
        Return CType(Assembly.LoadFile(exe).CreateInstance("SelraDorRenamer.frmRenamer"), Form)
    End Function

    ''' <summary>
    ''' Path.GetRandomFileName gives each test a fresh folder. The two updaters hold "old" and
    ''' "new", so after a run the content under the plain name shows which file ended up there.
    ''' </summary>
    Private Shared Function TempFolderWithUpdaters() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "SelraDorUpdater.exe"), "old")
        File.WriteAllText(Path.Combine(folder, "New_SelraDorUpdater.exe"), "new")
        Return folder
    End Function

    <Fact>
    Public Sub RenameReplacesTheUpdaterByTheNewOne()
        Dim folder As String = TempFolderWithUpdaters()
        Dim frm As Form = NewRenamerIn(folder)
        ' Rename is non-public and takes no arguments, so it is looked up with NonPublic and
        ' Instance and invoked with Nothing.
        frm.GetType().GetMethod("Rename", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
        Assert.Equal("new", File.ReadAllText(Path.Combine(folder, "SelraDorUpdater.exe")))
        Assert.False(File.Exists(Path.Combine(folder, "New_SelraDorUpdater.exe")))
    End Sub

    <Fact>
    Public Sub RenameGivesTheNewResourceDllItsNameWhenThereIsNoOldOne()
        Dim folder As String = TempFolderWithUpdaters()
        Directory.CreateDirectory(Path.Combine(folder, "en"))
        ' Only the New_ resource DLL exists in the "en" subfolder, so the rename must create
        ' SelraDorUpdater.resources.dll rather than replace one.
        File.WriteAllText(Path.Combine(folder, "en", "New_SelraDorUpdater.resources.dll"), "new")
        Dim frm As Form = NewRenamerIn(folder)
        frm.GetType().GetMethod("Rename", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
        Assert.Equal("new", File.ReadAllText(Path.Combine(folder, "en", "SelraDorUpdater.resources.dll")))
    End Sub

    <Fact>
    Public Sub TickWithoutRunningUpdaterLeavesFilesAndKeepsPolling()
        Dim folder As String = TempFolderWithUpdaters()
        Dim frm As Form = NewRenamerIn(folder)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public
        ' The flags include both Public and NonPublic, so the lookup finds Timer1 whatever its
        ' access; it is read as a property, not a field.
        Dim timer As Timer = CType(frm.GetType().GetProperty("Timer1", flags).GetValue(frm), Timer)
        timer.Start()
        ' The Tick handler is invoked directly, with the timer as sender, because no message loop
        ' runs here to raise it. The timer is started first, so Enabled still being True
        ' afterwards shows that the handler did not stop it.
        frm.GetType().GetMethod("Timer1_Tick", flags).Invoke(frm, {timer, EventArgs.Empty})
        Assert.True(timer.Enabled)
        Assert.Equal("old", File.ReadAllText(Path.Combine(folder, "SelraDorUpdater.exe")))
        Assert.True(File.Exists(Path.Combine(folder, "New_SelraDorUpdater.exe")))
        ' Stopped at the end so the timer started above is not left enabled.
        timer.Stop()
    End Sub
End Class
