Imports System.IO
Imports WindowsStandIn
Imports WindowsPolisher.Tests.StandInFixture

<Collection("Windows")>
Public Class StartTests
    <Fact>
    Public Sub FirstStartOpensTheMainWindowWithThePoliciesFilled()
        Dim form = StartFresh()
        ' The first message at a fresh start is the disclaimer.
        Assert.StartsWith("This software is provided 'as-is'", Said()(0))
        Assert.Contains("You have 10 uses left." & vbCrLf & vbCrLf & "To buy the app, click Help->Buy.", Said())
        Assert.True(form.Visible)
        ' The values checked below come from the registry state the fixture sets up, not from this
        ' test.
        Assert.Equal(5, form.TabControl1.TabCount)
        Assert.Equal(CheckState.Indeterminate, form.RegSecUACAdminBox.CheckState)
        Assert.True(form.RegSecUACBox.Checked)
        Assert.True(form.RegLogShutwoLogBox.Checked)
        Assert.False(form.RegLogEnfSCBox.Checked)
        Close(form)
    End Sub

    Private Shared Sub CheckNow(ByVal version As String, ParamArray answers() As Object)
        ' The version the web server returns for the update check.
        File.WriteAllText(Path.Combine(Web, "www.torrilin.example", "version.txt"), version)
        ' Turning off the automatic check leaves the menu item as the only check.
        WindowsPolisher.My.Settings.AutoUpdate = False
        Dim form = StartFresh()
        ' Queued after StartFresh, so the start-up messages cannot use up the answers meant for
        ' the check.
        Answer(answers)
        OnUi(Sub() form.CheckForUpdatesNowToolStripMenuItem.PerformClick())
        WaitFor(Function() Said().Length > 0, "the update check's answer")
        ' The first message can appear before the check finishes, so the test also waits for
        ' ManualUpdate to clear before closing the form.
        WaitFor(Function() Not form.ManualUpdate, "the end of the check")
        Close(form)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesNowOffersANewerVersion()
        ' Cleared so that Logged can match only the address opened by this test.
        File.WriteAllText(Environment.GetEnvironmentVariable("WP_LOG"), "")
        ' Yes to the offer makes the program open the site.
        CheckNow("1.2.0", MsgBoxResult.Yes)
        Assert.StartsWith("Version 1.2.0 is available.", Said()(0))
        Logged("xdg-open http://www.torrilin.example")
    End Sub

    <Fact>
    Public Sub CheckForUpdatesNowSaysWhenThisIsTheLatestVersion()
        ' With "1.0.0" served, the only message is the one asserted.
        CheckNow("1.0.0")
        Assert.Equal({"You have the latest version."}, Said())
    End Sub

    <Fact>
    Public Sub CheckForUpdatesNowShowsTheErrorWhenTheSiteCannotBeReached()
        ' The Finally restarts the server even if the check fails, so later tests still reach it.
        WebStandIn.Stop()
        Try
            CheckNow("1.0.0")
        Finally
            WebStandIn.Start(Web, Port)
        End Try
        Assert.StartsWith("Could not check for updates.", Said()(0))
    End Sub

    <Fact>
    Public Sub TheAutomaticCheckAtStartSaysNothingWhenCurrent()
        File.WriteAllText(Path.Combine(Web, "www.torrilin.example", "version.txt"), "1.0.0")
        WindowsPolisher.My.Settings.AutoUpdate = True
        Dim form = StartFresh()
        ' An absence cannot be waited for, so the pause gives the background check time to speak
        ' if it were going to.
        Threading.Thread.Sleep(2000)
        Assert.DoesNotContain(Said(), Function(m) m.Contains("version") OrElse m.Contains("updates"))
        Close(form)
    End Sub
End Class
