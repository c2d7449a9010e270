Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after FormClosing, so space_has_been_freed has already run by the time the hive is
    ''' unloaded.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If need_hive_unload = True Then ' Probably not such a good idea, Normally people do not expect our program to load there registry hive
            ' The key name must match the one the hive was mounted under; reg unload fails for any
            ' other name and the hive stays loaded.
            Dim startInfo As New ProcessStartInfo("reg", "unload hklm\other_system")
            Dim proc As New Process
            ' Must be False for RedirectStandardOutput to be allowed; Process.Start throws
            ' InvalidOperationException otherwise.
            startInfo.UseShellExecute = False
            startInfo.RedirectStandardOutput = True
            ' Keeps a console window from flashing up while the application shuts down.
            startInfo.CreateNoWindow = True
            proc.StartInfo = startInfo
            ' The process is started but not waited on, so the unload may still be running when
            ' the application exits, and its exit code is not read here.
            proc.Start()
        End If
    End Sub

    ''' <summary>
    ''' This handler never sets e.Cancel, so FormClosed and the hive unload follow once this
    ''' returns.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        space_has_been_freed()
    End Sub
End Class
