Imports System.IO
Imports WindowsPolisher.Tests.StandInFixture

<Collection("Windows")>
Public Class SpecialTests
    ''' <summary>
    ''' The tests read DisableExceptionChainValidation under this key to see what the SEHOP box
    ''' wrote.
    ''' </summary>
    Private Const Kernel As String = "SYSTEM\CurrentControlSet\Control\Session Manager\kernel"
    ''' <summary>
    ''' Tests read and check the Start value of this key.
    ''' </summary>
    Private Const Ahci As String = "SYSTEM\CurrentControlSet\services\msahci"

    Private Shared Function Special() As WindowsPolisher.Form1
        ' StartOn also raises Enter on the page and clears the log and the answers, so each test
        ' sees only its own output.
        Return StartOn(Function(f) f.SpecialPage)
    End Function

    <Fact>
    Public Sub ThePageShowsTheMachineAndItsLinks()
        ' 0 here shows as a ticked SEHOP box: the box displays the inverse of the value.
        HKLM(Kernel).SetValue("DisableExceptionChainValidation", 0)
        ' 3390 differs from the 3389 restored at the end of this test. With 3390 the insecure
        ' label is hidden.
        HKLM("SYSTEM\CurrentControlSet\Control\Terminal Server\WinStations\RDP-Tcp").SetValue("PortNumber", 3390)
        ' As a DWord, &HFFFFFFFF reads back as -1, which the page shows as track bar position 2.
        ' Position 2 writes -1 in the next test.
        HKLM("SYSTEM\CurrentControlSet\Control\Session Manager").SetValue("CWDIllegalInDllSearch", &HFFFFFFFF, Microsoft.Win32.RegistryValueKind.DWord)
        ' An "11.0" subkey makes the page report Office 2003 and show the compatibility link. It
        ' is removed below so later starts do not see it.
        HKLM("SOFTWARE\Microsoft\Office").CreateSubKey("11.0")
        Dim desktop = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)
        desktop.SetValue("MenuShowDelay", "100")
        desktop.SetValue("DragHeight", "6")
        desktop.SetValue("DragWidth", "8")
        Dim form = Special()
        Assert.True(form.SpeSecSEHOPBox.Checked)
        Assert.Equal(3390, form.RDPNumeric.Value)
        Assert.False(form.RDPInsecureLabel.Visible)
        Assert.Equal(2, form.RemDLLTrackBar.Value)
        Assert.Equal("Current status: Not loading current directory DLLs", form.RemDLLStatusLabel.Text)
        ' Reading the page must not remove the value.
        Assert.NotNull(HKLM("SYSTEM\CurrentControlSet\Control\Session Manager").GetValue("CWDIllegalInDllSearch"))
        Assert.False(form.AHCIBox.Checked)
        Assert.True(form.TrimBox.Checked)
        Assert.Equal(6, form.DragNumeric.Value)
        Assert.Equal(100, form.MenuDelayNumeric.Value)
        ' Only DragHeight sets the numeric, and loading does not write DragWidth.
        Assert.Equal("8", desktop.GetValue("DragWidth"))
        Assert.Equal("Version of Microsoft Office detected: 2003", form.OfficeLabel.Text)
        Assert.True(form.OfficeCompLink.Visible)
        Assert.Equal("AntiSpyware Protection Level: Low", form.AntiSpyLabel.Text)
        Assert.True(form.AntiSpyLabel2.Visible)
        ClickLink(form.AntiSpyLabel2)
        ClickLink(form.OfficeCompLink)
        ' Logged turns backslashes into slashes and waits up to 20 seconds for the text in the log
        ' file.
        Logged("xdg-open http://www.safer-networking.org/dl/")
        Logged("xdg-open http://www.microsoft.com/en-us/download/details.aspx?id=3")
        HKLM("SOFTWARE\Microsoft\Office").DeleteSubKey("11.0")
        HKLM("SYSTEM\CurrentControlSet\Control\Terminal Server\WinStations\RDP-Tcp").SetValue("PortNumber", 3389)
        Close(form)
    End Sub

    <Fact>
    Public Sub TheBoxesWriteTheirSettings()
        Dim form = Special()
        ' Unticking first makes the Click below tick the box whatever state earlier tests left it
        ' in. Ticked writes 0 and unticked writes 1.
        OnUi(Sub() form.SpeSecSEHOPBox.Checked = False)
        Click(form.SpeSecSEHOPBox)
        Assert.Equal(0, HKLM(Kernel).GetValue("DisableExceptionChainValidation"))
        Click(form.SpeSecSEHOPBox)
        Assert.Equal(1, HKLM(Kernel).GetValue("DisableExceptionChainValidation"))
        ' Ticked writes Start 0 and unticked writes 3.
        OnUi(Sub() form.AHCIBox.Checked = False)
        Click(form.AHCIBox)
        Assert.Equal(0, HKLM(Ahci).GetValue("Start"))
        Click(form.AHCIBox)
        Assert.Equal(3, HKLM(Ahci).GetValue("Start"))
        ' From ticked, the first click unticks and runs fsutil with 1, then the second runs it
        ' with 0.
        OnUi(Sub() form.TrimBox.Checked = True)
        Click(form.TrimBox)
        Logged("fsutil behavior set disabledeletenotify 1")
        Click(form.TrimBox)
        Logged("fsutil behavior set disabledeletenotify 0")
        ' One step up writes the same value to both DragHeight and DragWidth, as the three-way
        ' assertion checks.
        Dim drag = form.DragNumeric.Value + 1
        OnUi(Sub() form.DragNumeric.UpButton())
        OnUi(Sub() form.MenuDelayNumeric.DownButton())
        Dim desktop = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop")
        Assert.Equal({CStr(drag), CStr(drag), CStr(form.MenuDelayNumeric.Value)}, {desktop.GetValue("DragHeight"), desktop.GetValue("DragWidth"), desktop.GetValue("MenuShowDelay")})
        OnUi(Sub() form.RemDLLTrackBar.Value = 2)
        ' Setting Value from code does not raise Scroll, so the form's private handler is called
        ' directly.
        Raise(form, "RemDLLTrackBar_Scroll", form.RemDLLTrackBar)
        Assert.Equal(-1, HKLM("SYSTEM\CurrentControlSet\Control\Session Manager").GetValue("CWDIllegalInDllSearch"))
        ' Only the last position counts: 4 writes 2.
        For Each position In {0, 2, 4}
            OnUi(Sub() form.RemDLLTrackBar.Value = position)
            Raise(form, "RemDLLTrackBar_Scroll", form.RemDLLTrackBar)
        Next
        Assert.Equal(2, HKLM("SYSTEM\CurrentControlSet\Control\Session Manager").GetValue("CWDIllegalInDllSearch"))
        ' Each picture opens a help page; the log is checked for a fragment of each address.
        For Each picture In {form.SEHOPPicture, form.RDPPicture, form.AHCIPicture, form.TrimPicture}
            Click(picture)
        Next
        Logged("kb/956607")
        Logged("kb/306759")
        Logged("kb/922976")
        Logged("solid-state-drives")
        Close(form)
    End Sub

    <Fact>
    Public Sub TheDualBootFixRemovesThisDriveFromTheOtherInstallation()
        Dim other = Path.Combine(Path.GetDirectoryName(Environment.GetEnvironmentVariable("SystemRoot")), "OtherWindows")
        Dim form = Special()
        ' An empty answer stops the fix before any hive is loaded, so need_hive_unload stays
        ' False.
        Answer("")
        OnUi(Sub() form.DualBootButton.PerformClick())
        Assert.False(form.need_hive_unload)
        Answer(other)
        OnUi(Sub() form.DualBootButton.PerformClick())
        ' Index 1 because the input box prompt is recorded as message 0.
        Assert.StartsWith("Done.", Said()(1))
        ' The other installation's SYSTEM hive is loaded as other_system, and only the D: mapping
        ' is left in its MountedDevices.
        Assert.Equal({"\DosDevices\D:"}, HKLM("other_system\MountedDevices").GetValueNames())
        Close(form)
        ' Closing the form unloads the hive. The expected text uses slashes to match how Logged
        ' compares.
        Logged("reg unload hklm\other_system".Replace("\", "/"))
        Assert.DoesNotContain("\DosDevices\C:", File.ReadAllText(Path.Combine(other, "System32", "config", "SYSTEM", "mounteddevices", "values.xml")))
    End Sub
End Class
