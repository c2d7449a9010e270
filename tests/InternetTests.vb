Imports System.IO
Imports WindowsPolisher.Tests.StandInFixture

<Collection("Windows")>
Public Class InternetTests
    Private Shared ReadOnly Hosts As String = Path.Combine(Environment.GetEnvironmentVariable("SystemRoot"), "System32", "drivers", "etc", "HOSTS")

    Private Shared Function Internet() As WindowsPolisher.Form1
        Return StartOn(Function(f) f.InternetPage)
    End Function

    <Fact>
    Public Sub ThePageListsTheAdaptersAndTheFilterInUse()
        ' With the MVPS list as HOSTS, the page recognises MVPS as the filter in use.
        File.Copy(Path.Combine(Web, "winhelp2002.mvps.org", "hosts.txt"), Hosts, True)
        Dim form = Internet()
        ' The loopback adapter is left out.
        Assert.DoesNotContain("lo", form.AdapterComboBox.Items.Cast(Of String)())
        Assert.StartsWith("DNS Addresses: ", form.DNSTextBox.Text)
        Assert.Contains("Description: " & form.AdapterComboBox.SelectedItem & vbCrLf, form.DNSTextBox.Text)
        Assert.Equal("Original / Custom", form.DNSComboBox.SelectedItem)
        Assert.Equal("MVPS", form.HostsComboBox.SelectedItem)
        ' WinForms raises SelectionChangeCommitted only for user changes, not for a selection set
        ' in code, so the handler is raised by hand.
        Raise(form, "HostsComboBox_SelectionChangeCommitted", form.HostsComboBox)
        Assert.Equal("Speed: ●●● Security: ●●●●", form.HostsDescrLabel.Text)
        OnUi(Sub() form.AdapterComboBox.SelectedIndex = form.AdapterComboBox.Items.Count - 1)
        Raise(form, "AdapterComboBox_SelectionChangeCommitted", form.AdapterComboBox)
        Assert.Contains("Description: " & form.AdapterComboBox.SelectedItem, form.DNSTextBox.Text)
        Close(form)
    End Sub

    ''' <summary>
    ''' Each mark is text found in that list. For None the message says NoneHost, so the name is
    ''' mapped back before comparing.
    ''' </summary>
    <Theory>
    <InlineData("MVPS", "MVPS HOSTS")>
    <InlineData("PGL", "http://pgl.yoyo.org/")>
    <InlineData("None", "Microsoft Corp.")>
    Public Sub ApplyingAFilterReplacesTheHostsFileAndKeepsTheOld(ByVal filter As String, ByVal mark As String)
        Dim form = Internet()
        OnUi(Sub()
                 form.HostsComboBox.SelectedItem = filter
                 form.HostApplyButton.PerformClick()
             End Sub)
        Assert.Contains(mark, File.ReadAllText(Hosts))
        Assert.Equal(filter & " hosts filter applied successfully!", Said()(0).Replace("NoneHost", "None"))
        ' The old HOSTS is kept in the same folder under a name starting HOSTS_.
        Assert.NotEmpty(Directory.GetFiles(Path.GetDirectoryName(Hosts), "HOSTS_*"))
        ' Both services are stopped, first through one cmd line and then one by one, and CryptSvc
        ' is started again afterwards.
        Logged("cmd /c net stop dnscache & net stop CryptSvc" & vbLf & "net stop dnscache" & vbLf & "net stop CryptSvc")
        Logged("net start CryptSvc")
        Close(form)
        form = Internet()
        ' A new form still shows the applied filter, so the choice outlives the form.
        Assert.Equal(filter, form.HostsComboBox.SelectedItem)
        OnUi(Sub()
                 form.HostsComboBox.SelectedItem = "Default"
                 form.HostApplyButton.PerformClick()
             End Sub)
        Assert.Equal(File.ReadAllText(Path.Combine(Folder, "Hosts_default")), File.ReadAllText(Hosts))
        Close(form)
    End Sub

    <Fact>
    Public Sub AFilterThatSendsANameElsewhereIsNotApplied()
        Dim hphosts = Path.Combine(Web, "support.it-mate.co.uk", "downloads", "HOSTS.txt")
        Dim list = File.ReadAllText(hphosts)
        Dim before = File.ReadAllText(Hosts)
        ' One line that maps a name to another machine's address makes the whole list be refused.
        File.AppendAllText(hphosts, "192.0.2.7" & vbTab & "bank.example" & vbCrLf)
        Try
            Dim form = Internet()
            OnUi(Sub()
                     form.HostsComboBox.SelectedItem = "hpHosts"
                     form.HostApplyButton.PerformClick()
                 End Sub)
            ' A refused list leaves HOSTS unchanged, the message quotes the offending line, and no
            ' service is stopped.
            Assert.Equal(before, File.ReadAllText(Hosts))
            Assert.EndsWith("elsewhere than this computer: 192.0.2.7" & vbTab & "bank.example", Said()(0))
            Assert.DoesNotContain("net stop", Log())
            Close(form)
        Finally
            File.WriteAllText(hphosts, list)
        End Try
    End Sub

    <Fact>
    Public Sub CheckForFilterUpdatesNamesTheListsThatChanged()
        For Each list In {"hpHosts", "MVPS", "PGL"}
            ' Without the saved copies, every list counts as changed.
            File.Delete(Path.Combine(Folder, list & "_current.txt"))
        Next
        Dim form = Internet()
        OnUi(Sub() form.HostUpdButton.PerformClick())
        Assert.Equal({"There are updates for the following filters:" & vbCrLf & "   - hpHosts" & vbCrLf & "   - MVPS" & vbCrLf & "   - PGL" & vbCrLf & "Select the filter you want to use and click Apply to update it."}, Said())
        Answer()
        ' The first check saved fresh copies, so a second check finds no changes.
        OnUi(Sub() form.HostUpdButton.PerformClick())
        Assert.StartsWith("There are no updates for the filters.", Said()(0))
        Dim mvps = Path.Combine(Web, "winhelp2002.mvps.org", "hosts.txt")
        ' Only MVPS now differs from its saved copy.
        File.AppendAllText(mvps, "0.0.0.0 new.example" & vbCrLf)
        Answer()
        OnUi(Sub() form.HostUpdButton.PerformClick())
        Assert.Contains("   - MVPS" & vbCrLf & "Select", Said()(0))
        Assert.DoesNotContain("hpHosts", Said()(0))
        Dim pgl = Path.Combine(Web, "pgl.yoyo.org", "as", "serverlist.php")
        File.Move(pgl, pgl & ".gone")
        Answer()
        Try
            OnUi(Sub() form.HostUpdButton.PerformClick())
        Finally
            File.Move(pgl & ".gone", pgl)
        End Try
        Assert.Contains("404", Said()(0))
        Assert.Equal(Cursors.Arrow, form.Cursor)
        Close(form)
    End Sub

    <Fact>
    Public Sub ApplyingADnsPresetSetsTheAdapterServers()
        Dim form = Internet()
        Dim adapter As String = Nothing
        OnUi(Sub()
                 adapter = form.AdapterComboBox.SelectedItem
                 form.DNSComboBox.SelectedItem = "Google DNS"
                 form.DNSButton.PerformClick()
             End Sub)
        Assert.Equal("DNS Change successfull.", Said()(0))
        Assert.Equal("8.8.8.8" & vbLf & "8.8.4.4" & vbLf, File.ReadAllText(Path.Combine(Environment.GetEnvironmentVariable("WP_WINDOWS"), "dns", adapter)))
        Logged("netsh interface ip add dns name=" & adapter & " addr=8.8.8.8 index=1")
        OnUi(Sub()
                 form.DNSComboBox.SelectedItem = "Dynamic DNS"
             End Sub)
        ' The picture explains the selected preset; for Dynamic DNS the button switches the
        ' adapter to DHCP.
        Click(form.DNSPictureBox)
        OnUi(Sub() form.DNSButton.PerformClick())
        Logged("netsh interface ip set dns " & adapter & " dhcp")
        Assert.StartsWith("This enables the automatic assignment", Said().Last())
        OnUi(Sub()
                 form.DNSComboBox.SelectedItem = "OpenDNS"
             End Sub)
        ' For OpenDNS, the picture opens the provider's page instead.
        Click(form.DNSPictureBox)
        OnUi(Sub()
                 form.DNSComboBox.SelectedItem = "Original / Custom"
                 form.DNSButton.PerformClick()
             End Sub)
        Logged("xdg-open http://www.opendns.com/")
        Close(form)
    End Sub
End Class
