' Stand-in for what Mono lacks of Windows (shared/WINDOWS-STANDIN.md): Harmony patches that give the
' program a system folder, a Windows version, the shell's "open", downloads with showUI and WMI
' (Wmi.vb), and keep the stand-in's own
' in-memory assembly out of its view; and the layout of the stand-in Windows from the seed.
' The seed's OtherWindows is another Windows installation on the same machine, whose SYSTEM hive is
' a registry folder that the reg stand-in links into HKLM.
' Settings (environment, set by stubs/standin-env): WP_WINDOWS, WP_WINDOWS_VERSION, SystemRoot.
Imports System.IO
Imports System.Reflection
Imports HarmonyLib
Imports Microsoft.Win32

Public Class StandIn
    ''' <summary>Installs the patches in the calling AppDomain.</summary>
    Public Shared Sub Install()
        Dim h As New Harmony("WindowsStandIn")
        h.Patch(GetType(Environment).GetMethod("GetFolderPath", {GetType(Environment.SpecialFolder), GetType(Environment.SpecialFolderOption)}), prefix:=New HarmonyMethod(GetType(StandIn), NameOf(FolderPrefix)))
        h.Patch(GetType(AppDomain).GetMethod("GetAssemblies"), postfix:=New HarmonyMethod(GetType(StandIn), NameOf(AssembliesPostfix)))
        h.Patch(GetType(Process).GetMethod("StartWithShellExecuteEx", BindingFlags.NonPublic Or BindingFlags.Instance), prefix:=New HarmonyMethod(GetType(StandIn), NameOf(ShellOpenPrefix)))
        h.Patch(GetType(Process).GetMethod("StartWithCreateProcess", BindingFlags.NonPublic Or BindingFlags.Instance), prefix:=New HarmonyMethod(GetType(StandIn), NameOf(ArgumentsPrefix)))
        h.Patch(GetType(Directory).GetMethod("GetDirectories", {GetType(String), GetType(String), GetType(SearchOption)}), postfix:=New HarmonyMethod(GetType(StandIn), NameOf(DirectoriesPostfix)))
        h.Patch(GetType(Devices.Network).GetMethod("DownloadFile", {GetType(String), GetType(String), GetType(String), GetType(String), GetType(Boolean), GetType(Integer), GetType(Boolean), GetType(FileIO.UICancelOption)}), prefix:=New HarmonyMethod(GetType(StandIn), NameOf(DownloadPrefix)))
        h.Patch(GetType(Interaction).GetMethod("GetObject"), prefix:=New HarmonyMethod(GetType(Wmi), NameOf(Wmi.GetObjectPrefix)))
        Dim version As New Version(If(Environment.GetEnvironmentVariable("WP_WINDOWS_VERSION"), "6.0.6002"))
        GetType(Environment).GetField("os", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, New OperatingSystem(PlatformID.Unix, version))
    End Sub

    Private Shared Function FolderPrefix(ByVal folder As Environment.SpecialFolder, ByRef __result As String) As Boolean
        If folder <> Environment.SpecialFolder.System Then Return True
        __result = Environment.GetEnvironmentVariable("SystemRoot") & "\System32"
        Return False
    End Function

    ''' <summary>Names the found folders path\name, as Windows does, where Mono writes path/name.</summary>
    Private Shared Sub DirectoriesPostfix(ByVal __0 As String, ByRef __result As String())
        Dim given As String = __0
        __result = Array.ConvertAll(__result, Function(d) If(d.StartsWith(given & "/"), given & "\" & d.Substring(given.Length + 1), d))
    End Sub

    Private Shared Sub AssembliesPostfix(ByRef __result As Assembly())
        __result = Array.FindAll(__result, Function(a) Not a.IsDynamic AndAlso a.Location <> "")
    End Sub

    ''' <summary>
    ''' URLs and documents go to xdg-open, which Mono finds on PATH but fails to run; other
    ''' arguments keep their backslashes, which Mono's shell-style parsing would drop.
    ''' </summary>
    Private Shared Sub ShellOpenPrefix(ByVal startInfo As ProcessStartInfo)
        Dim target As String = startInfo.FileName
        If target.Contains("://") OrElse (File.Exists(target) AndAlso Not target.EndsWith(".exe", StringComparison.OrdinalIgnoreCase)) Then
            startInfo.FileName = "xdg-open"
            startInfo.Arguments = """" & target & """"
        Else
            ArgumentsPrefix(startInfo)
        End If
    End Sub

    ''' <summary>Mono's DownloadFile with its progress dialog (showUI) throws; this downloads without it.</summary>
    Private Shared Function DownloadPrefix(ByVal __0 As String, ByVal __1 As String) As Boolean
        Using client As New Net.WebClient()
            client.DownloadFile(__0, __1)
        End Using
        Return False
    End Function

    Private Shared Sub ArgumentsPrefix(ByVal startInfo As ProcessStartInfo)
        startInfo.Arguments = startInfo.Arguments.Replace("\", "\\")
    End Sub

    ''' <summary>
    ''' Lays out the stand-in Windows under WP_WINDOWS from the seed beside this assembly, once:
    ''' afterwards it is kept, as a real machine keeps its state.
    ''' </summary>
    Public Shared Sub Layout()
        Dim windows As String = Environment.GetEnvironmentVariable("SystemRoot")
        Dim hosts As String = Path.Combine(windows, "System32", "drivers", "etc", "HOSTS")
        If File.Exists(hosts) Then Return
        Dim seed As String = Path.Combine(Path.GetDirectoryName(GetType(StandIn).Assembly.Location), "seed")
        For Each folder As String In {Path.GetDirectoryName(hosts), Path.Combine(windows, "Temp"), Path.Combine(windows, "System32", "spool", "PRINTERS"), Path.GetTempPath(), Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)}
            Directory.CreateDirectory(folder)
        Next
        File.Copy(Path.Combine(seed, "hosts"), hosts)
        My.Computer.FileSystem.CopyDirectory(Path.Combine(seed, "OtherWindows"), Path.Combine(Path.GetDirectoryName(windows), "OtherWindows"))
        Dim key As RegistryKey = Nothing
        For Each line As String In File.ReadAllLines(Path.Combine(seed, "registry.txt"))
            If line.StartsWith("[") Then
                Dim name As String = line.Trim("["c, "]"c)
                Dim hive As RegistryKey = If(name.StartsWith("HKCU\"), Registry.CurrentUser, Registry.LocalMachine)
                key = hive.CreateSubKey(name.Substring(5))
            ElseIf line.Contains("=") AndAlso Not line.StartsWith(";") Then
                Dim name As String = line.Substring(0, line.IndexOf("="c))
                Dim data As String = Environment.ExpandEnvironmentVariables(line.Substring(name.Length + 1))
                If data.StartsWith("dword:") Then
                    key.SetValue(name, CInt(data.Substring(6)), RegistryValueKind.DWord)
                ElseIf data.StartsWith("multi:") Then
                    key.SetValue(name, data.Substring(6).Split("|"c), RegistryValueKind.MultiString)
                Else
                    key.SetValue(name, data, RegistryValueKind.String)
                End If
                key.Flush()
            End If
        Next
    End Sub
End Class
