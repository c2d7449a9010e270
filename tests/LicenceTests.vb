Imports System.IO
Imports WindowsPolisher.Tests.StandInFixture

''' <summary>
''' Covers the first run, the trial count, serial registration and the About box. Each test begins
''' with StartFresh, and each later Start counts as one more use.
''' </summary>
<Collection("Windows")>
Public Class LicenceTests
    <Fact>
    Public Sub FirstRunBacksUpHostsAndDnsAndTheTrialCountsDown()
        ' Deleting the saved copy makes the first run back up the current HOSTS again.
        File.Delete(Path.Combine(Folder, "Hosts_default"))
        Close(StartFresh())
        Assert.Contains(Said(), Function(m) m.EndsWith("Would you like to create a System Restore Point now?"))
        Assert.Equal(File.ReadAllText(Path.Combine(Environment.GetEnvironmentVariable("SystemRoot"), "System32", "drivers", "etc", "HOSTS")), File.ReadAllText(Path.Combine(Folder, "Hosts_default")))
        Assert.True(File.Exists(Path.Combine(Folder, "dnslist.txt")))
        ' Once FirstRun is cleared, the next start counts down, leaving 9 uses.
        Assert.False(WindowsPolisher.My.Settings.FirstRun)
        Dim form = Start()
        Assert.Equal({"You have 9 uses left." & vbCrLf & vbCrLf & "To buy the app, click Help->Buy."}, Said())
        Close(form)
    End Sub

    <Fact>
    Public Sub WhenTheTrialIsUsedUpYesOpensTheBuyPageNoOpensRegistration()
        Close(StartFresh())
        ' After the fresh start and nine more, the next start finds no uses left.
        For i As Integer = 1 To 9
            Close(Start())
        Next
        File.WriteAllText(Environment.GetEnvironmentVariable("WP_LOG"), "")
        ' Yes opens the buy page and No asks for a serial; either way the form ends up disposed.
        Dim form = Start(MsgBoxResult.Yes)
        Assert.StartsWith("You have no more free uses left.", Said()(0))
        Assert.True(form.IsDisposed)
        Logged("xdg-open http://www.torrilin.example")
        form = Start(MsgBoxResult.No)
        ' The serial prompt follows the trial message, so it is the second one said.
        Assert.StartsWith("Please enter the serial number", Said()(1))
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub AnInvalidRegKeyIsDeletedAndTheProgramCloses()
        ' A stored key that is not a valid serial is reported and deleted at start, and the form
        ' closes.
        File.WriteAllText(Path.Combine(Folder, "reg.key"), "not a serial")
        Dim form = StartFresh()
        Assert.Contains(Said(), Function(m) m.StartsWith("The serial key you entered is invalid."))
        Assert.False(File.Exists(Path.Combine(Folder, "reg.key")))
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub FileExitClosesAndHelpBuyOpensTheVendorPage()
        Dim form = StartFresh()
        OnUi(Sub() form.BuyToolStripMenuItem.PerformClick())
        Logged("xdg-open http://www.software-vendor.example")
        OnUi(Sub() form.ExitToolStripMenuItem.PerformClick())
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub RegistrationIgnoresEmptyInputAndRejectsAnInvalidSerial()
        Dim form = StartFresh()
        Answer("")
        OnUi(Sub() form.RegistrationToolStripMenuItem.PerformClick())
        ' Empty input stops quietly: only the prompt was said.
        Assert.Single(Said())
        Answer("ABCD-1234")
        OnUi(Sub() form.RegistrationToolStripMenuItem.PerformClick())
        Assert.StartsWith("The serial key you entered is invalid.", Said()(1))
        ' A rejected serial is not saved as reg.key.
        Assert.False(File.Exists(Path.Combine(Folder, "reg.key")))
        Close(form)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblyInfoLicenseHistoryAndHomepage()
        Dim form = StartFresh()
        File.WriteAllText(Environment.GetEnvironmentVariable("WP_LOG"), "")
        ' PostUi lets the click run while the test goes on, and OpenForm picks up the About box it
        ' opens.
        PostUi(Sub() form.AboutToolStripMenuItem.PerformClick())
        Dim about = OpenForm(Of WindowsPolisher.AboutBox)()
        OnUi(Sub()
                 Assert.Equal("Registration status: Unregistered", about.RegLabel.Text)
                 Assert.Equal("Torrilin Windows Polisher", about.LabelProductName.Text)
                 Assert.Equal("Version 1.0.0.0", about.LabelVersion.Text)
                 Assert.Equal("Torrilin", about.LabelCompanyName.Text)
                 Assert.Contains("Used memory: ", about.TextBoxDescription.Text)
                 Assert.Contains("WindowsPolisher.exe, Version: 1.0.0", about.TextBoxDescription.Text)
                 about.VersionButton.PerformClick()
                 about.HomeButton.PerformClick()
             End Sub)
        Logged("xdg-open " & Folder & "/History.txt")
        Logged("xdg-open http://www.vendor.example")
        PostUi(Sub() about.LicButton.PerformClick())
        Dim licence = OpenForm(Of Form)(Function(f) f.Text = "End-User License Agreement")
        OnUi(Sub() Assert.Contains("provided 'as-is'", licence.Controls(0).Text))
        Close(licence)
        ' Without EULA.txt the button only reports the file missing; the file is moved back before
        ' asserting so later tests find it.
        File.Move(Path.Combine(Folder, "EULA.txt"), Path.Combine(Folder, "EULA.bak"))
        Answer()
        OnUi(Sub() about.LicButton.PerformClick())
        File.Move(Path.Combine(Folder, "EULA.bak"), Path.Combine(Folder, "EULA.txt"))
        Assert.Equal({"The license file is not present. Please re-install the application."}, Said())
        OnUi(Sub() about.OKButton.PerformClick())
        ' The box may close after the click returns, so its visibility is polled.
        WaitFor(Function() Not about.Visible, "the About box to close")
        Close(form)
    End Sub
End Class
