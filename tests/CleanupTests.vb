Imports System.IO
Imports WindowsPolisher.Tests.StandInFixture

<Collection("Windows")>
Public Class CleanupTests
    Private Shared ReadOnly Windir As String = Environment.GetEnvironmentVariable("windir")

    ''' <summary>
    ''' The version must be set before the form starts, since the page reads it then; the form
    ''' started under 5.1.2600 keeps its XP buttons after the version is changed back.
    ''' </summary>
    Private Shared Function Cleanup(Optional ByVal version As String = "6.0.6002") As WindowsPolisher.Form1
        Windows(version)
        Return StartOn(Function(f) f.OptimPage)
    End Function

    <Fact>
    Public Sub ThePageShowsTheStatisticsAndTheButtonsForTheWindowsVersion()
        Dim form = Cleanup()
        Assert.Contains("Free space after last action: (Start an action to free up space)", form.FreeSpaceLabel.Text)
        Assert.Contains("in this session: 0GB", form.FreeSpaceLabel.Text)
        Assert.True(form.WinSXSButton.Enabled)
        Assert.False(form.NTUninstallButton.Enabled)
        Close(form)
        form = Cleanup("5.1.2600")
        Windows("6.0.6002")
        Assert.False(form.WinSXSButton.Enabled)
        Assert.False(form.VSSCheckButton.Enabled)
        Assert.True(form.NTUninstallButton.Enabled)
        Close(form)
    End Sub

    <Fact>
    Public Sub CleanTemporaryFoldersDeletesBothTempFolders()
        File.WriteAllText(Path.Combine(Path.GetTempPath(), "user.tmp"), "x")
        Directory.CreateDirectory(Path.Combine(Windir, "Temp", "setup"))
        File.WriteAllText(Path.Combine(Windir, "Temp", "setup", "windows.tmp"), "x")
        Dim form = Cleanup()
        OnUi(Sub() form.CleanTempButton.PerformClick())
        ' The cleanup ends after the click returns, so the label is polled; the pattern accepts
        ' any counts but requires that no file was left open.
        WaitFor(Function() form.CleanLabel.Text.StartsWith("Deleted files:"), "the cleanup")
        Assert.Matches("Deleted files: \d+/\d+, Open: 0", form.CleanLabel.Text)
        Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "user.tmp")))
        ' The setup subfolder must be gone too, not only loose files.
        Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(Windir, "Temp")))
        Close(form)
    End Sub

    <Fact>
    Public Sub TheButtonsRunTheirWindowsTools()
        Dim form = Cleanup()
        OnUi(Sub()
                 form.CleanupButton.PerformClick()
                 form.Button1.PerformClick()
                 form.HibernateDButton.PerformClick()
                 form.HibernateEButton.PerformClick()
                 form.VSSCleanButton.PerformClick()
                 form.VSSCheckButton.PerformClick()
             End Sub)
        ' Each button logs its commands in order, one per line, so sageset must come before
        ' sagerun with the same number.
        Logged("Cleanmgr /sageset:65535" & vbLf & "Cleanmgr /sagerun:65535")
        Logged("inetcpl.cpl")
        Logged("powercfg.exe /hibernate off")
        Logged("powercfg.exe /hibernate on")
        Logged("vssadmin delete shadows /all" & vbLf & "vssadmin list writers")
        ' Four messages are expected in order: the instructions, two identical completions, then
        ' output listing the writers.
        Assert.StartsWith("In the window that will open", Said()(0))
        Assert.Equal({"Operation complete." & vbNewLine & vbNewLine, "Operation complete." & vbNewLine & vbNewLine}, Said().Skip(1).Take(2))
        Assert.Contains("Writer name: 'System Writer'", Said()(3))
        Close(form)
    End Sub

    ''' <summary>
    ''' The tool depends on the exact build: 6.0.6001 runs VSP1CLN.EXE, 6.0.6002 Compcln.exe and
    ''' 6.1.7601 dism, while 6.1.7600 gets the Vista SP1 notice instead.
    ''' </summary>
    <Theory>
    <InlineData("6.0.6001", "VSP1CLN.EXE")>
    <InlineData("6.0.6002", "Compcln.exe")>
    <InlineData("6.1.7601", "dism /online /Cleanup-Image /SpSuperseded")>
    <InlineData("6.1.7600", "")>
    Public Sub CleanWinSxsRunsTheToolForTheWindowsVersion(ByVal version As String, ByVal tool As String)
        Dim form = Cleanup(version)
        OnUi(Sub() form.WinSXSButton.PerformClick())
        Windows("6.0.6002")
        If tool = "" Then Assert.StartsWith("Only for Windows Vista SP1", Said()(0)) Else Logged(tool)
        Click(form.WinSXSPicture)
        Logged("xdg-open http://support.microsoft.com/kb/2592038")
        Close(form)
    End Sub

    <Fact>
    Public Sub CleanWindowsInstallerRunsMsizapAndShowsTheLog()
        Dim installer = Path.Combine(Windir, "Installer")
        Directory.CreateDirectory(installer)
        ' A thousand packages are named by the counter in eight hex digits, so the last one, 1000,
        ' becomes 000003e8, which the log must name.
        For i = 1 To 1000
            File.WriteAllText(Path.Combine(installer, i.ToString("x8") & "-cached-package.msi"), "")
        Next
        Dim form = Cleanup()
        ' Two answers are queued for the click's questions. PostUi does not wait for the click, so
        ' the test waits for both msizap runs to report.
        Answer(MsgBoxResult.Yes, MsgBoxResult.No)
        OnUi(Sub() form.RollbackBox.Checked = True)
        PostUi(Sub() form.InstallerButton.PerformClick())
        WaitFor(Function() Said().Length = 2, "both runs of msizap")
        Assert.Empty(Directory.GetFiles(installer))
        ' The ticked rollback box adds the !g run, logged as a whole line.
        Logged("msizap.exe !g" & vbLf)
        Logged("msizap.exe !s")
        Logged("xdg-open " & Folder & "/msizaplog.txt")
        Assert.Contains("(!g)", File.ReadAllText(Path.Combine(Folder, "msizaplog.txt")))
        Assert.Contains("000003e8-cached-package.msi", File.ReadAllText(Path.Combine(Folder, "msizaplog.txt")))
        Close(form)
    End Sub

    <Fact>
    Public Sub RemoveUpdateBackupsOnXpKeepsHfMigAndTheServicePackUnlessTicked()
        ' Each backup holds 2048 bytes, so deleting one frees 2 KB, which the label shows as 0MB.
        For Each backup In {"$NtUninstallKB123$", "$hf_mig$", "$NtServicePackUninstall$"}
            Directory.CreateDirectory(Path.Combine(Windir, backup))
            File.WriteAllBytes(Path.Combine(Windir, backup, "file.bin"), New Byte(2047) {})
        Next
        Dim form = Cleanup("5.1.2600")
        Windows("6.0.6002")
        OnUi(Sub() form.NTUninstallButton.PerformClick())
        WaitFor(Function() Said().Length > 0, "the result")
        Assert.Contains("Backups deleted: 1 Backups open: 0", Said()(0))
        ' Backslashes become slashes first so GetFileName finds the folder name whichever
        ' separator the path holds.
        Assert.Equal({"$hf_mig$", "$NtServicePackUninstall$"}, Directory.GetDirectories(Windir, "$*$").Select(Function(d) Path.GetFileName(d.Replace("\", "/"))).OrderBy(Function(d) d))
        Assert.Contains("last action: 0MB", form.FreeSpaceLabel.Text)
        ' The next wait needs Said() empty again, which Answer() with no answers gives.
        Answer()
        OnUi(Sub()
                 ' With the service pack box ticked, its backup goes too and only $hf_mig$ stays.
                 form.XPSPCleanBox.Checked = True
                 form.NTUninstallButton.PerformClick()
             End Sub)
        WaitFor(Function() Said().Length > 0, "the result")
        Assert.Equal({"$hf_mig$"}, Directory.GetDirectories(Windir, "$*$").Select(Function(d) Path.GetFileName(d.Replace("\", "/"))))
        Close(form)
    End Sub
End Class
