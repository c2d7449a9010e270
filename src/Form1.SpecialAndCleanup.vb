' Backs a settings page and a disk-cleanup page of the main form, reading system settings from the
' registry and external tools and writing them back when the user changes a control. Each page's
' Enter handler fills its controls once, guarded by Special_loaded or Cleanup_loaded, and the
' change handlers check the same flag so that loading does not trigger writes. Cleanup actions
' delete files, run system tools or call WMI, then call space_has_been_freed. That method compares
' current free space on the system drive with the baseline in space_free_now and rewrites
' FreeSpaceLabel and the persisted FreedSpace total. Long jobs start on a new thread but marshal
' straight back to the UI thread through Invoke.
Imports System.IO
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens an explanatory web page in the default browser through the shell; the other
    ''' *Picture_Click handlers and OfficeCompLink_LinkClicked do the same with their own pages.
    ''' </summary>
    Private Sub RemDLLPicture_Click(sender As Object, e As EventArgs) Handles RemDLLPicture.Click
        System.Diagnostics.Process.Start("http://blogs.technet.com/b/srd/archive/2010/08/23/more-information-about-dll-preloading-remote-attack-vector.aspx")
    End Sub

    ''' <summary>
    ''' Maps the five trackbar positions to the CWDIllegalInDllSearch value: 0 removes it, 1 writes
    ''' 0, 2 writes &amp;HFFFFFFFF, 3 writes 1 and 4 writes 2. SpecialPage_Enter uses the reverse
    ''' mapping, so both must change together.
    ''' </summary>
    Private Sub RemDLLTrackBar_Scroll(sender As Object, e As EventArgs) Handles RemDLLTrackBar.Scroll
        Dim remcurdirreg As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Session Manager", True)
        Select Case RemDLLTrackBar.Value
            Case 0
                ' Passing False means a missing value is not an error, so choosing position 0
                ' twice is harmless.
                remcurdirreg.DeleteValue("CWDIllegalInDllSearch", False)
                RemDLLStatusLabel.Text = "Current status: DLL loading protection disabled"
                RemDLLStatusLabel.ForeColor = System.Drawing.Color.IndianRed
            Case 1
                remcurdirreg.SetValue("CWDIllegalInDllSearch", "0", RegistryValueKind.DWord)
                RemDLLStatusLabel.Text = "Current status: Windows default DLL loading"
                RemDLLStatusLabel.ForeColor = System.Drawing.Color.IndianRed
            Case 2
                ' In VB the literal &HFFFFFFFF is the Integer -1, which is why SpecialPage_Enter
                ' also accepts "-1" as position 2 when it reads the value back.
                remcurdirreg.SetValue("CWDIllegalInDllSearch", &HFFFFFFFF, RegistryValueKind.DWord)
                RemDLLStatusLabel.Text = "Current status: Not loading current directory DLLs"
                RemDLLStatusLabel.ForeColor = System.Drawing.Color.DarkGreen
            Case 3
                remcurdirreg.SetValue("CWDIllegalInDllSearch", "1", RegistryValueKind.DWord)
                RemDLLStatusLabel.Text = "Current status: WebDAV DLL loading blocked"
                RemDLLStatusLabel.ForeColor = System.Drawing.Color.DarkGreen
            Case 4
                remcurdirreg.SetValue("CWDIllegalInDllSearch", "2", RegistryValueKind.DWord)
                RemDLLStatusLabel.Text = "Current status: All remote DLL loading blocked"
                RemDLLStatusLabel.ForeColor = System.Drawing.Color.DarkGreen
        End Select
        ' The key was opened writable above and is released here on every branch, including a
        ' trackbar value outside 0 to 4 that matches no case.
        remcurdirreg.Close()
    End Sub

    ''' <summary>
    ''' Runs on every page entry, but the registry reads, the fsutil call and the uninstall scan
    ''' happen only the first time, until Special_loaded is set at the end.
    ''' </summary>
    Private Sub SpecialPage_Enter(sender As Object, e As EventArgs) Handles SpecialPage.Enter
        Cursor = Cursors.WaitCursor
        If Special_loaded = False Then
            ' The checkbox's Tag holds the value name under the kernel key. A stored "0" means
            ' checked, and a missing value reads as "" and leaves the box unchecked.
            SpeSecSEHOPBox.Checked = CStr(Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Session Manager\kernel").GetValue(CStr(SpeSecSEHOPBox.Tag), "")) = "0"
            RDPNumeric.Value = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Terminal Server\WinStations\RDP-Tcp").GetValue("PortNumber", 3389)
            ' Shows the warning label only while the port equals the default of 3389 that GetValue
            ' returns when PortNumber is absent.
            RDPInsecureLabel.Visible = RDPNumeric.Value = 3389
            Select Case CStr(Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Session Manager").GetValue("CWDIllegalInDllSearch", ""))
                Case "0"
                    RemDLLTrackBar.Value = 1
                Case "0xFFFFFFFF", "-1"
                    RemDLLTrackBar.Value = 2
                Case "1"
                    RemDLLTrackBar.Value = 3
                Case "2"
                    RemDLLTrackBar.Value = 4
                Case Else
                    RemDLLTrackBar.Value = 0
            End Select
            ' Setting Value in code does not raise TrackBar.Scroll, so the handler is called
            ' directly to set the status label. It also writes back the value it just read;
            ' position 0 deletes the value, which is harmless when it is already absent.
            RemDLLTrackBar_Scroll(RemDLLTrackBar, e)
            AHCIBox.Checked = CStr(Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\services\msahci").GetValue("Start", "")) = "0"
            Dim fsutil As New Process
            ' Output is redirected and read in full before WaitForExit. The box is checked when
            ' the text contains "= 0".
            fsutil.StartInfo = New ProcessStartInfo("fsutil", "behavior query disabledeletenotify")
            fsutil.StartInfo.UseShellExecute = False
            fsutil.StartInfo.RedirectStandardOutput = True
            fsutil.StartInfo.CreateNoWindow = True
            fsutil.Start()
            TrimBox.Checked = fsutil.StandardOutput.ReadToEnd().Contains("= 0")
            fsutil.WaitForExit()
            Dim desktop As RegistryKey = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop")
            ' These assignments raise ValueChanged, but the handlers return early because
            ' Special_loaded is still False here.
            DragNumeric.Value = CInt(desktop.GetValue("DragHeight", 4))
            MenuDelayNumeric.Value = CInt(desktop.GetValue("MenuShowDelay", 400))
            ' Maps registry subkey names to labels. Each matching subkey overwrites the label, so
            ' the last match in enumeration order is shown.
            Dim office_names As New Dictionary(Of String, String) From {{"8.0", "97"}, {"9.0", "2000"}, {"10.0", "XP"}, {"11.0", "2003"}, {"12.0", "2007"}, {"14.0", "2010"}, {"15.0", "2013"}}
            For Each office_version As String In Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Office").GetSubKeyNames()
                If office_names.ContainsKey(office_version) Then
                    OfficeLabel.Text = "Version of Microsoft Office detected: " & office_names(office_version)
                    ' Val turns "11.0" into 11, so the link is shown for keys below "12.0" and
                    ' hidden for "12.0" and later.
                    OfficeCompLink.Visible = Val(office_version) < 12
                End If
            Next
            ' Collects every DisplayName under the Uninstall key into one CRLF-separated string,
            ' so the checks below are substring matches over all installed entries.
            Dim installed As String = ""
            Dim uninstall As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall")
            For Each program As String In uninstall.GetSubKeyNames()
                installed &= CStr(uninstall.OpenSubKey(program).GetValue("DisplayName", "")) & vbCrLf
            Next
            ' Both names must appear. If either is missing, the level reads Low and the second
            ' label is shown.
            If installed.Contains("SpywareBlaster") And installed.Contains("Spybot") Then
                AntiSpyLabel.Text = "AntiSpyware Protection Level: OK"
            Else
                AntiSpyLabel.Text = "AntiSpyware Protection Level: Low"
                AntiSpyLabel2.Visible = True
            End If
            Special_loaded = True
        End If
        Cursor = Cursors.Arrow
    End Sub

    Private Sub SpeSecSEHOPBox_Click(sender As Object, e As EventArgs) Handles SpeSecSEHOPBox.Click
        ' Writes 0 when checked and 1 when unchecked, the inverse of the read in
        ' SpecialPage_Enter, where "0" means checked.
        Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Session Manager\kernel", True).SetValue(CStr(SpeSecSEHOPBox.Tag), If(SpeSecSEHOPBox.Checked, 0, 1), RegistryValueKind.DWord)
    End Sub

    Private Sub AHCIBox_Click(sender As Object, e As EventArgs) Handles AHCIBox.Click
        ' Checked writes Start = 0 and unchecked writes 3. SpecialPage_Enter treats only "0" as
        ' checked.
        Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\services\msahci", True).SetValue("Start", If(AHCIBox.Checked, 0, 3), RegistryValueKind.DWord)
    End Sub

    Private Sub TrimBox_Click(sender As Object, e As EventArgs) Handles TrimBox.Click
        ' Checked sends "0" and unchecked sends "1", matching the "= 0" test used when the page
        ' loads. The call blocks the UI until fsutil exits.
        Process.Start("fsutil", "behavior set disabledeletenotify " & If(TrimBox.Checked, "0", "1")).WaitForExit()
    End Sub

    ''' <summary>
    ''' Bound to both Click and ValueChanged, so one change can write twice. The Special_loaded
    ''' guard stops writes while the page is being filled. DragHeight and DragWidth always get the
    ''' same number, stored as a string.
    ''' </summary>
    Private Sub DragNumeric_Click(sender As Object, e As EventArgs) Handles DragNumeric.Click, DragNumeric.ValueChanged
        If Special_loaded = False Then Return
        Dim desktop As RegistryKey = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)
        desktop.SetValue("DragHeight", DragNumeric.Value.ToString)
        desktop.SetValue("DragWidth", DragNumeric.Value.ToString)
    End Sub

    ''' <summary>
    ''' Same guard as DragNumeric_Click. The delay is stored as a string value under Control
    ''' Panel\Desktop.
    ''' </summary>
    Private Sub MenuDelayNumeric_Click(sender As Object, e As EventArgs) Handles MenuDelayNumeric.Click, MenuDelayNumeric.ValueChanged
        If Special_loaded = False Then Return
        Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True).SetValue("MenuShowDelay", MenuDelayNumeric.Value.ToString)
    End Sub

    Private Sub SEHOPPicture_Click(sender As Object, e As EventArgs) Handles SEHOPPicture.Click
        System.Diagnostics.Process.Start("http://support.microsoft.com/kb/956607")
    End Sub

    Private Sub RDPPicture_Click(sender As Object, e As EventArgs) Handles RDPPicture.Click
        System.Diagnostics.Process.Start("http://support.microsoft.com/kb/306759")
    End Sub

    Private Sub AHCIPicture_Click(sender As Object, e As EventArgs) Handles AHCIPicture.Click
        System.Diagnostics.Process.Start("http://support.microsoft.com/kb/922976")
    End Sub

    Private Sub TrimPicture_Click(sender As Object, e As EventArgs) Handles TrimPicture.Click
        System.Diagnostics.Process.Start("http://blogs.msdn.com/b/e7/archive/2009/05/05/support-and-q-a-for-solid-state-drives-and.aspx")
    End Sub

    Private Sub DualBootButton_Click(sender As Object, e As EventArgs) Handles DualBootButton.Click
        ' An empty entry or Cancel returns "" and aborts. Otherwise the path is used as given to
        ' locate System32\config\SYSTEM below it.
        Dim other_windows As String = InputBox("Please enter the Windows folder of the other Windows installation on this computer (e.g. D:\Windows):", "Fix dual boot system")
        If other_windows = "" Then Return
        Dim load As New Process
        ' The hive is mounted as HKLM\other_system, the name the OpenSubKey call below depends on.
        load.StartInfo = New ProcessStartInfo("reg", "load hklm\other_system """ & other_windows & "\System32\config\SYSTEM""")
        load.StartInfo.UseShellExecute = False
        load.StartInfo.CreateNoWindow = True
        load.Start()
        load.WaitForExit()
        ' A nonzero exit code from reg means the hive was not mounted, so nothing is changed.
        If load.ExitCode <> 0 Then
            MsgBox("The registry of the other Windows installation could not be loaded.", MsgBoxStyle.Critical, My.Application.Info.Title)
            Return
        End If
        ' Records that the hive is now mounted under HKLM.
        need_hive_unload = True
        Using mounted_devices As RegistryKey = Registry.LocalMachine.OpenSubKey("other_system\MountedDevices", True)
            ' Deletes the mapping for this system's drive letter, for example "\DosDevices\C:"
            ' when SystemDrive is "C:". False means a missing mapping is not an error. Using
            ' closes the key before the message.
            mounted_devices.DeleteValue("\DosDevices\" & Environment.GetEnvironmentVariable("SystemDrive"), False)
        End Using
        MsgBox("Done. The other Windows installation will no longer mount this system's drive, so it can no longer delete this system's restore points.", MsgBoxStyle.Information, My.Application.Info.Title)
    End Sub

    Private Sub OfficeCompLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles OfficeCompLink.LinkClicked
        System.Diagnostics.Process.Start("http://www.microsoft.com/en-us/download/details.aspx?id=3")
    End Sub


    ''' <summary>
    ''' The new thread only calls CleanFiles, which marshals back to the UI thread, so the form does
    ''' not respond until cleaning ends.
    ''' </summary>
    Private Sub CleanTempButton_Click(sender As System.Object, e As System.EventArgs) Handles CleanTempButton.Click
        CleanLabel.Text = "Counting..."
        Dim t1 As New System.Threading.Thread(AddressOf CleanFiles)
        t1.Start()
    End Sub

    ''' <summary>
    ''' Counts the files in the user temp folder and windir\Temp, deletes each one, then removes the
    ''' remaining subfolders, updating the label and progress bar after every file.
    ''' </summary>
    Private Sub CleanFiles()
        ' On the worker thread this re-invokes itself on the UI thread and blocks there until the
        ' work finishes. The Else branch holds the real work.
        If Me.InvokeRequired Then
            Dim d As New CleanFilesDelegate(AddressOf CleanFiles)
            Me.Invoke(d)
        Else
            Dim files_no As Integer = Directory.GetFiles(Path.GetTempPath(), "*.*", SearchOption.AllDirectories).Length
            files_no += Directory.GetFiles(Environment.GetEnvironmentVariable("windir") & "\Temp", "*.*", SearchOption.AllDirectories).Length
            ' Counts files whose deletion threw, for example files still held open by another
            ' process.
            Dim open As Integer = 0
            CleanLabel.Text = "Deleting..."
            CleanProgressBar.Value = 0
            CleanProgressBar.Maximum = files_no
            Dim files_removed As Integer = 0
            ' The folders are enumerated again here, so the lists being deleted may differ from
            ' the counts taken above if files change in between.
            Dim user_temp_files As String() = Directory.GetFiles(Path.GetTempPath(), "*.*", SearchOption.AllDirectories)
            For Each temp_file As String In user_temp_files
                Try
                    File.Delete(temp_file)
                    files_removed += 1
                Catch ex As Exception
                    open += 1
                Finally
                    CleanProgressBar.Value += 1
                    CleanLabel.Text = "Deleted: " & files_removed & "/" & files_no.ToString & ", Open: " & open
                End Try
            Next
            Dim windir_temp_files As String() = Directory.GetFiles(Environment.GetEnvironmentVariable("windir") & "\Temp", "*.*", SearchOption.AllDirectories)
            For Each temp_file As String In windir_temp_files
                Try
                    File.Delete(temp_file)
                    files_removed += 1
                Catch ex As Exception
                    open += 1
                Finally
                    CleanProgressBar.Value += 1
                    CleanLabel.Text = "Deleted: " & files_removed & "/" & files_no.ToString & ", Open: " & open
                End Try
            Next
            ' Subfolders are removed recursively after the files. Any failure is ignored, so
            ' folders still in use stay behind.
            For Each direct As String In Directory.GetDirectories(Path.GetTempPath())
                Try
                    Directory.Delete(direct, True)
                Catch ex As Exception
                End Try
            Next
            For Each direct As String In Directory.GetDirectories(Environment.GetEnvironmentVariable("windir") & "\Temp")
                Try
                    Directory.Delete(direct, True)
                Catch ex As Exception
                End Try
            Next
            ' Reports count minus failures, for example 10 counted and 2 locked gives "Deleted
            ' files: 8/10, Open: 2".
            CleanLabel.Text = "Deleted files: " & (files_no - open) & "/" & files_no.ToString & ", Open: " & open
            space_has_been_freed()
        End If
    End Sub

    ''' <summary>
    ''' Picks a cleanup tool by exact OS version and runs it in a visible window, waiting for it to
    ''' finish.
    ''' </summary>
    Private Sub WinSXSButton_Click(sender As System.Object, e As System.EventArgs) Handles WinSXSButton.Click
        Dim os_version As New Version(Environment.OSVersion.Version.Major, Environment.OSVersion.Version.Minor, Environment.OSVersion.Version.Build)
        Dim cleaner As New System.Diagnostics.Process
        Dim start As New System.Diagnostics.ProcessStartInfo
        start.RedirectStandardOutput = False
        start.UseShellExecute = True
        start.CreateNoWindow = False
        ' Version equality compares every component, and os_version leaves out the revision, so
        ' only major.minor.build must match.
        Select Case os_version
            ' Each case compares major.minor.build: 6.0.6001 runs VSP1CLN.EXE, 6.0.6002 runs
            ' Compcln.exe, and 6.1.7601 runs dism with the superseded-component cleanup arguments.
            Case New Version(6, 0, 6001)
                start.FileName = "VSP1CLN.EXE"
            Case New Version(6, 0, 6002)
                start.FileName = "Compcln.exe"
            Case New Version(6, 1, 7601)
                start.FileName = "dism"
                start.Arguments = "/online /Cleanup-Image /SpSuperseded"
            Case Else
                MsgBox("Only for Windows Vista SP1 & 2, Windows Server 2008 SP2 & R2 SP1 and Windows 7 SP1.")
                Return
        End Select
        'Actually run the cleaner.
        cleaner.StartInfo = start
        ' If Start throws, for example because the tool is not on the path, the message is shown
        ' and the free-space update is skipped.
        Try
            cleaner.Start()
            cleaner.WaitForExit()
            space_has_been_freed()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, My.Application.Info.Title)
        End Try
    End Sub

    Private Sub WinSXSPicture_Click(sender As Object, e As EventArgs) Handles WinSXSPicture.Click
        System.Diagnostics.Process.Start("http://support.microsoft.com/kb/2592038")
    End Sub

    ''' <summary>
    ''' Runs msizap.exe from the application folder, first with "!g" and then, if RollbackBox is
    ''' checked, with "!s", offering each log to the user.
    ''' </summary>
    Private Sub InstallerButton_Click(sender As System.Object, e As System.EventArgs) Handles InstallerButton.Click
        Dim msizap As New System.Diagnostics.Process
        Dim start As New System.Diagnostics.ProcessStartInfo(My.Application.Info.DirectoryPath & "\msizap.exe", "!g")
        start.RedirectStandardOutput = True
        start.UseShellExecute = False
        start.CreateNoWindow = True
        msizap.StartInfo = start
        msizap.Start()
        ' The output is read before waiting, so a long log cannot fill the pipe and block the tool.
        Dim zaplog As String = msizap.StandardOutput.ReadToEnd()
        msizap.WaitForExit()
        If MsgBox("Windows Installer Orphaned entries cleaning complete. Do you want to see the log?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' The log is saved only when the user answers Yes. It is saved in the application
            ' folder, overwriting the previous log, and opened with the shell's file association.
            File.WriteAllText(My.Application.Info.DirectoryPath & "\msizaplog.txt", zaplog)
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\msizaplog.txt")
        End If
        If RollbackBox.Checked Then
            ' Reuses the same Process object. After the first run has exited, Start launches a new
            ' process with the changed arguments.
            msizap.StartInfo.Arguments = "!s"
            msizap.Start()
            zaplog = msizap.StandardOutput.ReadToEnd()
            msizap.WaitForExit()
            If MsgBox("Windows Installer Rollback data cleaning complete. Do you want to see the log?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                File.WriteAllText(My.Application.Info.DirectoryPath & "\msizaplog.txt", zaplog)
                System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\msizaplog.txt")
            End If
        End If
        ' Runs whether or not the rollback pass was chosen.
        space_has_been_freed()
    End Sub

    Private Sub HibernateDButton_Click(sender As System.Object, e As System.EventArgs) Handles HibernateDButton.Click
        Dim power As New System.Diagnostics.Process
        Dim start As New System.Diagnostics.ProcessStartInfo("powercfg.exe", "/hibernate off")
        start.RedirectStandardOutput = True
        start.UseShellExecute = False
        start.CreateNoWindow = True
        power.StartInfo = start
        power.Start()
        power.WaitForExit()
        ' The output is read only after the process exits and is shown below the completion
        ' message.
        MsgBox("Operation complete." & vbNewLine & vbNewLine & power.StandardOutput.ReadToEnd(), MsgBoxStyle.Information, My.Application.Info.Title)
        space_has_been_freed()
    End Sub

    Private Sub HibernateEButton_Click(sender As System.Object, e As System.EventArgs) Handles HibernateEButton.Click
        Dim power As New System.Diagnostics.Process
        Dim start As New System.Diagnostics.ProcessStartInfo("powercfg.exe", "/hibernate on")
        start.RedirectStandardOutput = True
        start.UseShellExecute = False
        start.CreateNoWindow = True
        power.StartInfo = start
        power.Start()
        power.WaitForExit()
        ' No free-space update follows here, unlike HibernateDButton_Click.
        MsgBox("Operation complete." & vbNewLine & vbNewLine & power.StandardOutput.ReadToEnd(), MsgBoxStyle.Information)
    End Sub

    Private Sub NTUninstallButton_Click(sender As System.Object, e As System.EventArgs) Handles NTUninstallButton.Click
        Dim t1 As New System.Threading.Thread(AddressOf CleanNTFiles)
        t1.Start()
    End Sub

    ''' <summary>
    ''' Deletes top-level folders in windir whose names start and end with "$", except the ones
    ''' removed from the list below. It reports their total size, measured before deletion, as freed
    ''' space.
    ''' </summary>
    Private Sub CleanNTFiles()
        If Me.InvokeRequired Then
            Dim d As New CleanNTFilesDelegate(AddressOf CleanNTFiles)
            Me.Invoke(d)
        Else
            NTUninstallButton.Enabled = False
            NTUninstallButton.Text = "Preparing..."
            Dim update_backups_all As String() = Directory.GetDirectories(Environment.GetEnvironmentVariable("windir"), "$*$", SearchOption.TopDirectoryOnly)
            If IO.Directory.Exists(Environment.GetEnvironmentVariable("windir") & "\$hf_mig$") Then
                ' Array.Clear sets the entry to Nothing without shortening the array. The loops
                ' below therefore meet a Nothing entry, which makes DirectorySize and
                ' Directory.Delete throw, and those exceptions are caught.
                Array.Clear(update_backups_all, Array.IndexOf(update_backups_all, Environment.GetEnvironmentVariable("windir") & "\$hf_mig$"), 1)
            End If
            ' The $NtServicePackUninstall$ folder is deleted only when XPSPCleanBox is checked.
            ' The $hf_mig$ folder is always kept.
            If IO.Directory.Exists(Environment.GetEnvironmentVariable("windir") & "\$NtServicePackUninstall$") AndAlso XPSPCleanBox.Checked = False Then
                Array.Clear(update_backups_all, Array.IndexOf(update_backups_all, Environment.GetEnvironmentVariable("windir") & "\$NtServicePackUninstall$"), 1)
            End If
            Dim size_freed As Single
            Dim backups_size As Long = 0
            For Each update_backup As String In update_backups_all
                Try
                    backups_size += DirectorySize(update_backup, True)
                Catch ex As Exception

                End Try
            Next
            Dim backups_removed As Integer = 0
            Dim dirs_open As Integer = 0
            NTUninstallButton.Text = "Deleting..."
            For Each update_backup As String In update_backups_all
                Try
                    Directory.Delete(update_backup, True)
                    backups_removed += 1
                    If XPSPCleanBox.Checked = False And IO.Directory.Exists(Environment.GetEnvironmentVariable("windir") & "\$NtServicePackUninstall$") Then
                        ' Subtracts one from the total shown when the service-pack folder was left
                        ' out of the list.
                        NTUninstallButton.Text = "Deleted " & backups_removed.ToString & "/" & (update_backups_all.Length - 1).ToString
                    Else
                        NTUninstallButton.Text = "Deleted " & backups_removed.ToString & "/" & update_backups_all.Length.ToString
                    End If
                Catch ex As Exception
                    ' A cleared Nothing entry throws like a locked folder but is not counted as
                    ' open.
                    If update_backup = Nothing Then
                    Else
                        dirs_open += 1
                    End If
                End Try
            Next
            size_freed = backups_size
            ' Converts bytes to MB, for example 52428800 / 1024 / 1024 = 50.
            MsgBox("Results:" & vbNewLine & vbNewLine & "Backups deleted: " & backups_removed.ToString & " Backups open: " & dirs_open.ToString & vbNewLine & "Disk space gained by deletion: ~" & (size_freed / 1024 / 1024).ToString & "MB", MsgBoxStyle.Information)
            NTUninstallButton.Enabled = True
            NTUninstallButton.Text = "Remove Update Backups"
            ' Repeats the label and settings update of space_has_been_freed, but uses the
            ' pre-measured backups_size instead of the change in drive free space.
            If size_freed > 0 Then
                If FreeSpaceLabel.Text.Contains("(Start an action to free up space)") Then
                    FreeSpaceLabel.Text = FreeSpaceLabel.Text.Replace("last action: (Start an action to free up space)", "last action: " & Math.Round(backups_size / 1024 / 1024, 2).ToString & "MB")
                Else
                    FreeSpaceLabel.Text = FreeSpaceLabel.Text.Replace("last action: " & Math.Round(last_space_diff / 1024 / 1024, 2).ToString & "MB", "last action: " & Math.Round(backups_size / 1024 / 1024, 2).ToString & "MB")
                End If
                FreeSpaceLabel.Text = FreeSpaceLabel.Text.Replace("in this session: " & Math.Round(space_freed_in_this_session / 1024 / 1024 / 1024, 2).ToString & "GB", "in this session: " & Math.Round((space_freed_in_this_session + backups_size) / 1024 / 1024 / 1024, 2).ToString & "GB")
                FreeSpaceLabel.Text = FreeSpaceLabel.Text.Replace("since installation: " & Math.Round(My.Settings.FreedSpace / 1024 / 1024 / 1024, 2).ToString & "GB", "since installation: " & Math.Round((My.Settings.FreedSpace + backups_size) / 1024 / 1024 / 1024, 2).ToString & "GB")
                last_space_diff = backups_size
                space_freed_in_this_session += backups_size
                My.Settings.FreedSpace += backups_size
                ' Resets the free-space baseline so the next space_has_been_freed call measures
                ' only what follows.
                space_free_now = My.Computer.FileSystem.GetDriveInfo(System.Environment.SystemDirectory.Substring(0, 3)).TotalFreeSpace
                My.Settings.Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the lengths of the files in sPath and, when bRecursive is set, of every subfolder. A
    ''' FileNotFoundException returns the sum gathered so far, and any other exception returns 0 for
    ''' that folder. For example, an unreadable subfolder adds 0 while its siblings are still
    ''' counted.
    ''' </summary>
    Private Function DirectorySize(ByVal sPath As String, ByVal bRecursive As Boolean) As Long
        Dim lDirSize As Long = 0, oDir As New DirectoryInfo(sPath), sFile As FileInfo
        Try
            For Each sFile In oDir.GetFiles()
                lDirSize += sFile.Length
            Next
            If bRecursive Then
                Dim sDir As DirectoryInfo
                For Each sDir In oDir.GetDirectories()
                    lDirSize += DirectorySize(sDir.FullName, True)
                Next
            End If
            Return lDirSize
        Catch ex As FileNotFoundException
            Return lDirSize
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Builds FreeSpaceLabel once, the first time the page is entered. Its phrases, including the
    ''' "(Start an action to free up space)" placeholder, are the exact text that
    ''' space_has_been_freed and CleanNTFiles search and replace.
    ''' </summary>
    Private Sub OptimPage_Enter(sender As System.Object, e As System.EventArgs) Handles OptimPage.Enter
        Cursor = Cursors.WaitCursor
        If Cleanup_loaded = False Then
            Dim os_version As Version = System.Environment.OSVersion.Version

            ' SystemDirectory.Substring(0, 3) gives the system drive root, for example "C:\".
            ' Sizes are shown in GB rounded to two places.
            FreeSpaceLabel.Text = "Free space in system drive " & System.Environment.SystemDirectory.Substring(0, 3) & " at application start: " & Math.Round(My.Computer.FileSystem.GetDriveInfo(System.Environment.SystemDirectory.Substring(0, 3)).TotalFreeSpace / 1024 / 1024 / 1024, 2) & "GB - Free space after last action: (Start an action to free up space)" & vbNewLine & "Disk space freed with Torrilin Polisher in this session: " & Math.Round(space_freed_in_this_session / 1024 / 1024 / 1024, 2).ToString & "GB" & vbNewLine & "Disk space freed with Torrilin Polisher since installation: " & Math.Round(My.Settings.FreedSpace / 1024 / 1024 / 1024, 2) & "GB"
            ' For major versions below 6 the WinSXS and shadow-copy buttons are disabled.
            ' Otherwise the update-backup cleanup and its service-pack checkbox are disabled.
            If os_version.Major < 6 Then
                WinSXSButton.Enabled = False
                VSSCheckButton.Enabled = False
                VSSExcludeButton.Enabled = False

            Else
                NTUninstallButton.Enabled = False
                XPSPCleanBox.Enabled = False
            End If
            Cleanup_loaded = True
        End If
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Enumerates restore points through late-bound WMI calls, sorts their sequence numbers in
    ''' ascending order, and removes all but the last BackupNumericUpDown.Value of them.
    ''' </summary>
    Private Sub BackupCleanButton_Click(sender As System.Object, e As System.EventArgs) Handles BackupCleanButton.Click
        Dim objService As Object
        Dim objInstances As Object
        objService = GetObject("winmgmts:\\.\root\default")
        objInstances = objService.InstancesOf("systemrestore")
        Dim SrList As New ArrayList
        Dim objInstance As Object
        For Each objInstance In objInstances
            SrList.Add(objInstance.sequencenumber)
        Next
        SrList.Sort()
        Dim counter As Integer = 0
        Dim sequence As Integer
        ' The loop variable is Decimal because NumericUpDown.Value is Decimal. With 5 points and 2
        ' to keep, i runs from 0 to 2, removing the three lowest sequence numbers. When the number
        ' to keep is at least the count, the loop does not run.
        For i As Decimal = 0 To SrList.Count - 1 - BackupNumericUpDown.Value Step 1
            sequence = SrList(Convert.ToInt32(i))
            ' A result of 0 is counted as a successful removal.
            Dim result As Integer = SRRemoveRestorePoint(sequence)
            If result = 0 Then counter += 1
        Next
        MsgBox("Operation complete.", MsgBoxStyle.Information, My.Application.Info.Title)
        space_has_been_freed()
    End Sub

    ''' <summary>
    ''' Takes the rise in free space on the system drive since space_free_now. For example, a 10 GB
    ''' baseline and 10.5 GB free now gives 536870912 bytes, shown as "512MB". No change or a drop
    ''' leaves everything untouched.
    ''' </summary>
    Private Sub space_has_been_freed()
        Dim size_freed As Long = My.Computer.FileSystem.GetDriveInfo(System.Environment.SystemDirectory.Substring(0, 3)).TotalFreeSpace - space_free_now
        If size_freed > 0 Then
            ' The first measured gain replaces the placeholder. Later gains find the previous
            ' value by rebuilding its text from last_space_diff, so the rounding and formatting
            ' here must match the text written before.
            If FreeSpaceLabel.Text.Contains("(Start an action to free up space)") Then
                FreeSpaceLabel.Text = FreeSpaceLabel.Text.Replace("last action: (Start an action to free up space)", "last action: " & Math.Round(size_freed / 1024 / 1024, 2).ToString & "MB")
            Else
                FreeSpaceLabel.Text = FreeSpaceLabel.Text.Replace("last action: " & Math.Round(last_space_diff / 1024 / 1024, 2).ToString & "MB", "last action: " & Math.Round(size_freed / 1024 / 1024, 2).ToString & "MB")
            End If
            ' The session and installation totals are replaced the same way, by rebuilding the old
            ' GB text. If the label text and the counters ever disagree, Replace finds nothing and
            ' the label stops updating.
            FreeSpaceLabel.Text = FreeSpaceLabel.Text.Replace("in this session: " & Math.Round(space_freed_in_this_session / 1024 / 1024 / 1024, 2).ToString & "GB", "in this session: " & Math.Round((space_freed_in_this_session + size_freed) / 1024 / 1024 / 1024, 2).ToString & "GB")
            FreeSpaceLabel.Text = FreeSpaceLabel.Text.Replace("since installation: " & Math.Round(My.Settings.FreedSpace / 1024 / 1024 / 1024, 2).ToString & "GB", "since installation: " & Math.Round((My.Settings.FreedSpace + size_freed) / 1024 / 1024 / 1024, 2).ToString & "GB")
            last_space_diff = size_freed
            space_freed_in_this_session += size_freed
            My.Settings.FreedSpace += size_freed
            ' Moves the baseline to the current free space and saves the new FreedSpace total.
            space_free_now = My.Computer.FileSystem.GetDriveInfo(System.Environment.SystemDirectory.Substring(0, 3)).TotalFreeSpace
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Deletes all shadow copies through vssadmin, waits for it to exit, then measures the freed
    ''' space.
    ''' </summary>
    Private Sub VSSCleanButton_Click(sender As System.Object, e As System.EventArgs) Handles VSSCleanButton.Click
        Dim vssadmin As New Process
        vssadmin.StartInfo.FileName = "vssadmin"
        vssadmin.StartInfo.Arguments = "delete shadows /all"
        vssadmin.Start()
        vssadmin.WaitForExit()
        space_has_been_freed()
    End Sub

    Private Sub VSSCheckButton_Click(sender As System.Object, e As System.EventArgs) Handles VSSCheckButton.Click
        Dim vssadmin As New System.Diagnostics.Process
        Dim start As New System.Diagnostics.ProcessStartInfo("vssadmin", "list writers")
        start.RedirectStandardOutput = True
        start.UseShellExecute = False
        start.CreateNoWindow = True
        vssadmin.StartInfo = start
        vssadmin.Start()
        ' The output is read before WaitForExit, then the writer list is shown in a message box.
        Dim writers As String = vssadmin.StandardOutput.ReadToEnd()
        vssadmin.WaitForExit()
        MsgBox(writers, MsgBoxStyle.Information)
    End Sub

    Private Sub VSSExcludeButton_Click(sender As System.Object, e As System.EventArgs) Handles VSSExcludeButton.Click
        Dim ActiveDesktop As New Form_ActiveDesktop
        ' Opens Form_ActiveDesktop modally; this handler continues only after that form closes.
        ActiveDesktop.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads a multi-string registry value through the WMI StdRegProv provider on the local
    ''' machine. On success it stores the string array in Result and returns "OK"; otherwise it
    ''' shows the error number, leaves Result unchanged and returns "ERROR".
    ''' </summary>
    Public Function read_multi_sz(ByRef Result As System.Array, ByVal Rootkey As Integer, ByVal KeyPath As String, ByVal ValueName As String) As Object
        Dim strMachine As String
        strMachine = "." 'local machine, requires quotes as it's a string parameter
        Dim objWMIReg As System.Object
        objWMIReg = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strMachine & "\root\default:StdRegProv")

        Dim strMultiBuf As System.Array
        strMultiBuf = Nothing
        Dim lngRC As Integer
        lngRC = objWMIReg.GetMultiStringValue(Rootkey, KeyPath, ValueName, strMultiBuf)
        ' Success requires both the provider's return code and Err.Number to be zero.
        If lngRC = 0 And Err.Number = 0 Then
            Result = strMultiBuf
            Return "OK"
        End If
        MsgBox("GetMultiStringValue failed. Error = " & Err.Number)
        Return "ERROR"
    End Function

End Class
