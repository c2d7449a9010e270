Imports System.IO
Imports WindowsPolisher.Tests.StandInFixture

''' <summary>
''' Clicks each fix button on the Fix page of a freshly started form and returns what that click
''' logged. Run empties the WP_LOG file after the start, so Log() holds only the click's commands,
''' and queues no answers.
''' </summary>
<Collection("Windows")>
Public Class FixTests
    Private Shared Function Run(ByVal button As Func(Of WindowsPolisher.Form1, Button)) As String
        Dim form = StartFresh()
        File.WriteAllText(Environment.GetEnvironmentVariable("WP_LOG"), "")
        Answer()
        OnUi(Sub()
                 form.TabControl1.SelectedTab = form.FixPage
                 button(form).PerformClick()
             End Sub)
        Close(form)
        Return Log()
    End Function

    <Fact>
    Public Sub RestartShellKillsThenStartsExplorer()
        Run(Function(f) f.ShellButton)
        ' Explorer is killed before it is started again.
        Logged("taskkill /f /im explorer.exe" & vbLf & "explorer.exe")
    End Sub

    <Fact>
    Public Sub ThePrinterQueueFixEmptiesTheQueue()
        Dim queue = Path.Combine(Environment.GetEnvironmentVariable("SystemRoot"), "System32", "spool", "PRINTERS")
        File.WriteAllText(Path.Combine(queue, "00001.SPL"), "stuck job")
        Assert.Equal("net stop spooler" & vbLf & "net start spooler" & vbLf, Run(Function(f) f.PrinterButton))
        ' Besides restarting the spooler, the fix deletes the queued spool files.
        Assert.Empty(Directory.GetFiles(queue))
        Assert.Equal({"The printer queue has been cleared."}, Said())
    End Sub

    <Fact>
    Public Sub WinsockResetSaysToRestart()
        Assert.Equal("netsh winsock reset" & vbLf, Run(Function(f) f.Winsock_reset))
        Assert.StartsWith("Winsock has been reset. You must restart", Said()(0))
    End Sub

    <Fact>
    Public Sub NewFolderFixImportsTheRegFileAndInstallsTheInf()
        Dim windir = Environment.GetEnvironmentVariable("windir")
        Assert.DoesNotContain("Cannot import", Run(Function(f) f.NewFolderButton))
        ' The reg file is imported from the program folder, but the inf is installed from the copy
        ' placed in the Windows folder.
        Logged("regedit /s " & Folder & "/NewFolderFix.reg" & vbLf & "rundll32.exe setupapi,InstallHinfSection DefaultInstall 132 " & windir & "/NewFolderFix2.inf")
        Assert.True(File.Exists(Path.Combine(windir, "NewFolderFix2.inf")))
        ' With the inf moved away, the fix reports it missing; Finally moves it back for later
        ' tests.
        File.Move(Path.Combine(Folder, "NewFolderFix2.inf"), Path.Combine(Folder, "inf.bak"))
        Try
            Run(Function(f) f.NewFolderButton)
        Finally
            File.Move(Path.Combine(Folder, "inf.bak"), Path.Combine(Folder, "NewFolderFix2.inf"))
        End Try
        Assert.Contains("NewFolderFix2.inf", Said()(0))
    End Sub
End Class
