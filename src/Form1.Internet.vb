Imports Microsoft.Win32
Imports System.Management
Imports System.IO
Imports System.Net.NetworkInformation

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Write the Input_Array (MULTI_SZ)
    ''' </summary>
    ''' <param name="Input_array">The array with the values that will be written as a MULTI_SZ Key</param>
    ''' <param name="Rootkey">The ROOTKEY your Key is at.</param>
    ''' <param name="KeyPath">The Key that will be written with ByVal Input_Array</param>
    ''' <param name="ValueName">The ValueName the Input_Array will get</param>
    Public Function write_multi_sz(ByVal Input_Array As Array, ByVal Rootkey As Integer, ByVal KeyPath As String, ByVal ValueName As String)
        ' computer is an untyped Object, so SetMultiStringValue is bound late through COM at run
        ' time. That needs Option Strict Off to compile.
        Dim returnvalue As Integer, computer
        Dim Computername As String = "." ''set Computername here

        ' Connects to the WMI registry provider on the local machine (".") with impersonation.
        ' Rootkey is the numeric hive constant that this provider expects.
        computer = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & Computername & "\root\default:StdRegProv")
        returnvalue = computer.SetMultiStringValue(Rootkey, KeyPath, ValueName, Input_Array)
        ' Success needs both a zero return from the provider and no recorded VB error. The untyped
        ' function then returns the string "OK" or "ERROR".
        If returnvalue = 0 And Err.Number = 0 Then
            write_multi_sz = "OK"
        Else
            MsgBox("SetMultiStringValue failed. Error = " & Err.Number)
            write_multi_sz = "ERROR"
        End If
    End Function

    ''' <summary>
    ''' Runs every time the Internet tab is entered, but the adapter list, the DNS view and the
    ''' hosts detection are built only once, guarded by Internet_loaded.
    ''' </summary>
    Private Sub InternetPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles InternetPage.Enter

        Dim dns_addresses As String, network_interface As NetworkInterface

        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        If Not Internet_loaded Then
            Dim adapters() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces
            If adapters.Length > 0 Then
                For Each network_interface In adapters
                    ' Loopback and tunnel interfaces are kept out of the combo. Combo indexes
                    ' therefore do not line up with the adapters array, so every lookup goes by
                    ' Description instead.
                    If network_interface.NetworkInterfaceType = NetworkInterfaceType.Loopback Or network_interface.NetworkInterfaceType = NetworkInterfaceType.Tunnel Then

                    Else
                        AdapterComboBox.Items.Add(network_interface.Description)
                    End If
                Next
                ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the
                ' info text is built here directly. The assignment throws if every interface was
                ' skipped and the combo is empty.
                AdapterComboBox.SelectedIndex = 0

                ' When two adapters share a description, Array.Find returns the first one.
                Dim selected As NetworkInterface = Array.Find(adapters, Function(n) n.Description = CStr(AdapterComboBox.SelectedItem))
                Me.DNSTextBox.Text = "Description: " & selected.Description & vbCrLf & "Type: " & selected.NetworkInterfaceType.ToString & vbCrLf & "Status: " & selected.OperationalStatus.ToString & vbCrLf & "ID: " & selected.Id
                dns_addresses = ""
                Me.GetDnsAddresses(dns_addresses)
                Me.DNSTextBox.Text = "DNS Addresses: " & dns_addresses & vbCrLf & DNSTextBox.Text
                Me.Select_DNS_From_List(dns_addresses)

                Dim regKey As Microsoft.Win32.RegistryKey
                Dim hosts, hosts_folder As String

                ' DataBasePath gives the folder that holds HOSTS, so the path is not hard-coded.
                ' GetValue expands environment variables in the stored path by default.
                regKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\services\Tcpip\Parameters", True)
                hosts_folder = regKey.GetValue("DataBasePath")
                regKey.Close()
                hosts = My.Computer.FileSystem.ReadAllText(hosts_folder & "\HOSTS")

                ' Detects the installed filter from marker text that each list carries. The first
                ' match wins, so the order of the tests matters.
                If hosts.Contains("hpHosts") Then
                    HostsComboBox.SelectedIndex = HostsComboBox.Items.IndexOf("hpHosts")
                ElseIf hosts.Contains("MVPS HOSTS") Then
                    HostsComboBox.SelectedIndex = HostsComboBox.Items.IndexOf("MVPS")
                ElseIf hosts.Contains("http://pgl.yoyo.org/") Then
                    HostsComboBox.SelectedIndex = HostsComboBox.Items.IndexOf("PGL")
                ElseIf hosts.Contains("Microsoft Corp.") Then
                    Dim hostsfi As New System.IO.FileInfo(hosts_folder & "\HOSTS")
                    ' The division is floating point. A 1,500-byte file gives 1.46, which is 2 or
                    ' less, so None is selected. A 3,000-byte file gives 2.93 and leaves the
                    ' selection unchanged.
                    If (hostsfi.Length) / 1024 <= 2 Then
                        HostsComboBox.SelectedIndex = HostsComboBox.Items.IndexOf("None")
                    End If
                Else : HostsComboBox.SelectedIndex = HostsComboBox.Items.IndexOf("Default")
                End If
            End If
            ' The flag is set even when no adapters were found, so the tab is not scanned again in
            ' this session.
            Internet_loaded = True
        End If
        Me.Cursor = Windows.Forms.Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Updates the star ratings from the preset name. SelectionChangeCommitted fires only when the
    ''' user picks an entry, not when InternetPage_Enter sets the index in code.
    ''' </summary>
    Private Sub HostsComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles HostsComboBox.SelectionChangeCommitted
        Dim selection As String = HostsComboBox.SelectedItem.ToString


        Select Case selection


            Case "hpHosts"
                HostsDescrLabel.Text = "Speed: ●" & " " & "Security: ●●●●●"
            Case "MVPS"
                HostsDescrLabel.Text = "Speed: ●●●" & " " & "Security: ●●●●"
            Case "PGL"
                HostsDescrLabel.Text = "Speed: ●●●●" & " " & "Security: ●●●"
            Case "None"
                HostsDescrLabel.Text = "Speed: ●●●●●" & " " & "Security: ●"
            Case "Default"
                HostsDescrLabel.Text = "Speed: ●●●●" & " " & "Security: ●"
        End Select
    End Sub

    Private Sub applyhostsfile(ByVal download_address As String, ByVal host_filename As String, ByVal download As Boolean)
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        ' For downloads this is the program folder plus "<name>_fresh.txt". For local sources it
        ' is replaced below by the source path itself.
        Dim finaladdress As String = My.Application.Info.DirectoryPath & "\" & host_filename & "_fresh.txt"
        Dim hosts_folder As String
        Try
            Dim myproc As New Process()
            ' cmd /c runs both net commands, joined by &, in one hidden process. The same
            ' ProcessStartInfo is reused later for the restart.
            Dim ProcessInfo As New ProcessStartInfo("cmd", "/c net stop dnscache & net stop CryptSvc")
            Dim regKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\services\Tcpip\Parameters", True)
            ProcessInfo.RedirectStandardOutput = False
            ProcessInfo.UseShellExecute = False
            ProcessInfo.CreateNoWindow = True
            myproc.StartInfo = ProcessInfo
            hosts_folder = regKey.GetValue("DataBasePath")
            regKey.Close()
            If download Then
                ' Overwrites the file, shows the progress UI and uses a 10-second timeout. A user
                ' cancel throws, which reaches the outer Catch before any service has been
                ' stopped.
                My.Computer.Network.DownloadFile(download_address, finaladdress, "anonymous", "user@mail.example", True, 10000, True, FileIO.UICancelOption.ThrowException)
            Else : finaladdress = download_address
            End If

            If host_filename = "PGL" Then
                Dim pgl_text = My.Computer.FileSystem.ReadAllText(finaladdress)
                pgl_text = pgl_text.Replace("127.0.0.1", vbCrLf & "127.0.0.1")
                pgl_text = pgl_text.Replace("#", vbCrLf & "#")
                My.Computer.FileSystem.WriteAllText(finaladdress, pgl_text, False)
            End If

            If download Then
                ' A filter only sends names to this computer or nowhere; a list that sends one elsewhere
                ' would redirect it, so it is not applied.
                For Each entry As String In File.ReadAllLines(finaladdress)
                    If entry.Trim() <> "" AndAlso Not entry.Trim().StartsWith("#") AndAlso Array.IndexOf({"127.0.0.1", "0.0.0.0", "::1"}, entry.Trim().Split(" "c, ControlChars.Tab)(0)) < 0 Then Throw New InvalidDataException("The " & host_filename & " filter was not applied, because it sends a name elsewhere than this computer: " & entry.Trim())
                Next
                ' _current.txt records the list that was applied. HostUpdButton_Click compares new
                ' downloads against it.
                FileIO.FileSystem.CopyFile(finaladdress, My.Application.Info.DirectoryPath & "\" & host_filename & "_current.txt", True)
            End If

            ' The services are stopped, and the code waits for that, before HOSTS is backed up and
            ' replaced.
            myproc.Start()
            myproc.WaitForExit()

            Try
                ' The backup name gets the local date and time with / and : turned into dots,
                ' because those characters cannot appear in file names. A second backup made in
                ' the same minute overwrites the first.
                FileIO.FileSystem.CopyFile(hosts_folder & "\HOSTS", hosts_folder & "\HOSTS_" & DateTime.Now.ToShortDateString.Replace("/", ".") & "-" & DateTime.Now.ToShortTimeString.Replace(":", "."), True)
                FileIO.FileSystem.CopyFile(finaladdress, hosts_folder & "\HOSTS", True)
                MsgBox(host_filename & " hosts filter applied successfully!", MsgBoxStyle.Information)
            Catch ex As Exception
                MsgBox("An error occured while changing the hosts file: " & vbCrLf & ex.Message & vbCrLf & "Make sure the program has rights to overwrite the hosts file. (e.g. disable antivirus solutions)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            End Try

            ' The restart runs even when the replace failed, because the inner Catch handles that
            ' error. It is started but not waited on.
            ProcessInfo.Arguments = "/c net start dnscache & net start CryptSvc"
            myproc.StartInfo = ProcessInfo
            myproc.Start()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Me.Cursor = Windows.Forms.Cursors.Arrow
    End Sub

    ''' <summary>
    ''' The three downloaded presets are fetched and vetted. Default and None copy the bundled
    ''' Hosts_default and Hosts_none files with download False, so they skip both the entry check
    ''' and the _current copy.
    ''' </summary>
    Private Sub HostApplyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HostApplyButton.Click
        Dim selection As String = HostsComboBox.SelectedItem.ToString
        Select Case selection
            Case "hpHosts"
                applyhostsfile("http://support.it-mate.co.uk/downloads/HOSTS.txt", "hpHosts", True)
                MsgBox("Warning: This maximum security filter you have set may cause internet access problems or slowdowns. If so, open Windows Polisher again and select another filter.", MsgBoxStyle.Exclamation)
            Case "MVPS"
                applyhostsfile("http://winhelp2002.mvps.org/hosts.txt", "MVPS", True)
            Case "PGL"
                applyhostsfile("http://pgl.yoyo.org/adservers/serverlist.php?hostformat=hosts&showintro=0&startdate[day]=&startdate[month]=&startdate[year]=&mimetype=plaintext", "PGL", True)
            Case "Default"
                applyhostsfile(My.Application.Info.DirectoryPath & "\Hosts_default", "DefaultHost", False)
            Case "None"
                applyhostsfile(My.Application.Info.DirectoryPath & "\Hosts_none", "NoneHost", False)
        End Select
    End Sub

    ''' <summary>
    ''' Downloads all three lists to *_fresh.txt and reports those that differ from the last applied
    ''' *_current.txt. Only file length is compared, so a changed list of exactly the same size is
    ''' not reported.
    ''' </summary>
    Private Sub HostUpdButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HostUpdButton.Click
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Dim updates_for, pgl_text As String
        updates_for = ""

        Dim hphosts_upd, mvps_upd, pgl_upd As Boolean
        hphosts_upd = False   'hphosts
        mvps_upd = False   'mvps
        pgl_upd = False   'pgl

        Dim finaladdress, fileaddress_current As String

        Try
            finaladdress = My.Application.Info.DirectoryPath & "\hpHosts_fresh.txt"
            fileaddress_current = finaladdress.Replace("_fresh.txt", "_current.txt")
            ' The arguments mean no progress dialog, a 10-second timeout and overwrite of an
            ' earlier _fresh file.
            My.Computer.Network.DownloadFile("http://support.it-mate.co.uk/downloads/HOSTS.txt", finaladdress, "anonymous", "user@mail.example", False, 10000, True)
            Dim hphosts_fresh As New System.IO.FileInfo(finaladdress)
            ' A FileInfo can be built for a file that does not exist. Its Length is only read
            ' after the File.Exists checks below.
            Dim hphosts_curr As New System.IO.FileInfo(fileaddress_current)

            finaladdress = My.Application.Info.DirectoryPath & "\MVPS_fresh.txt"
            fileaddress_current = finaladdress.Replace("_fresh.txt", "_current.txt")
            My.Computer.Network.DownloadFile("http://winhelp2002.mvps.org/hosts.txt", finaladdress, "anonymous", "user@mail.example", False, 10000, True)
            Dim mvps_fresh As New System.IO.FileInfo(finaladdress)
            Dim mvps_curr As New System.IO.FileInfo(fileaddress_current)

            finaladdress = My.Application.Info.DirectoryPath & "\PGL_fresh.txt"
            fileaddress_current = finaladdress.Replace("_fresh.txt", "_current.txt")
            My.Computer.Network.DownloadFile("http://pgl.yoyo.org/as/serverlist.php?hostformat=hosts&showintro=0&startdate[day]=&startdate[month]=&startdate[year]=&mimetype=plaintext", finaladdress, "anonymous", "user@mail.example", False, 10000, True)
            Dim pgl_fresh As New System.IO.FileInfo(finaladdress)
            Dim pgl_curr As New System.IO.FileInfo(fileaddress_current)
            ' PGL is reformatted exactly as in applyhostsfile, so its length is compared against a
            ' _current copy that was reformatted the same way.
            pgl_text = My.Computer.FileSystem.ReadAllText(finaladdress)
            pgl_text = pgl_text.Replace("127.0.0.1", vbCrLf & "127.0.0.1")
            pgl_text = pgl_text.Replace("#", vbCrLf & "#")
            My.Computer.FileSystem.WriteAllText(finaladdress, pgl_text, False)

            'existing hphosts update check:
            If Not System.IO.File.Exists(hphosts_curr.FullName) Then
                hphosts_upd = True
                updates_for = updates_for & "   - hpHosts" & vbCrLf
                System.IO.File.Copy(hphosts_fresh.FullName, hphosts_curr.FullName, True)
            ElseIf (hphosts_curr.Length <> hphosts_fresh.Length) Then
                hphosts_upd = True
                updates_for = updates_for & "   - hpHosts" & vbCrLf
            End If

            'existing mvps update check:
            If Not System.IO.File.Exists(mvps_curr.FullName) Then
                mvps_upd = True
                updates_for = updates_for & "   - MVPS" & vbCrLf
                System.IO.File.Copy(mvps_fresh.FullName, mvps_curr.FullName, True)
            ElseIf (mvps_curr.Length <> mvps_fresh.Length) Then
                mvps_upd = True
                updates_for = updates_for & "   - MVPS" & vbCrLf
            End If

            'existing pgl update check:
            If Not System.IO.File.Exists(pgl_curr.FullName) Then
                pgl_upd = True
                updates_for = updates_for & "   - PGL" & vbCrLf
                System.IO.File.Copy(pgl_fresh.FullName, pgl_curr.FullName, True)
            ElseIf (pgl_curr.Length <> pgl_fresh.Length) Then
                pgl_upd = True
                updates_for = updates_for & "   - PGL" & vbCrLf
            End If
        Catch ex As Exception
            ' Any download or file failure aborts all three checks, so no partial report is shown.
            Me.Cursor = Windows.Forms.Cursors.Arrow
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        Me.Cursor = Windows.Forms.Cursors.Arrow
        If hphosts_upd Or mvps_upd Or pgl_upd Then
            MsgBox("There are updates for the following filters:" & vbCrLf & updates_for & "Select the filter you want to use and click Apply to update it.", MsgBoxStyle.Information, My.Application.Info.Title)
        Else
            MsgBox("There are no updates for the filters. Please try again later", MsgBoxStyle.Information, My.Application.Info.Title)
        End If

    End Sub

    Private Sub DNSButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DNSButton.Click
        ' Slot 0 is the preferred server and slot 1 the alternate; both are joined for setDNS
        ' below.
        Dim dns_servers As String() = {Nothing, Nothing}
        Dim dns_addr As String(,) = Nothing

        Select Case DNSComboBox.SelectedItem
            Case "Original / Custom"
                Dim dns_obj = New Object
                deserialize(dns_obj, My.Application.Info.DirectoryPath & "\dnslist.txt")
                ' dnslist.txt holds a String(,) whose rows are primary server, secondary server
                ' and adapter description.
                dns_addr = dns_obj

                ' Length of a 2-D array counts every cell, so dividing by the three columns gives
                ' the row count. For example, 2 rows give a Length of 6, so rows 0 to 1 are read.
                ' A later matching row overwrites an earlier one.
                For row As Integer = 0 To (dns_addr.Length / 3) - 1
                    If dns_addr(row, 2) = AdapterComboBox.SelectedItem Then
                        dns_servers(0) = dns_addr(row, 0)
                        dns_servers(1) = dns_addr(row, 1)
                    End If
                Next
                ' In VB, comparing a string with Nothing using = also matches an empty string, so
                ' an empty saved primary counts as not saved.
                If dns_servers(0) = Nothing Then
                    MsgBox("There are no original DNS settings saved for this adapter.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    Exit Sub
                End If

                ' A saved gateway address is treated as a sign that the adapter originally used
                ' automatic DNS, so DHCP is restored instead of setting that address statically.
                If dns_servers(0) = "192.168.2.1" Or dns_servers(0) = "192.168.1.1" Then
                    set_dynamic_dns()
                    Exit Sub
                End If
            Case "Google DNS"
                dns_servers(0) = "8.8.8.8"
                dns_servers(1) = "8.8.4.4"
            Case "OpenDNS"
                dns_servers(0) = "208.67.222.222"
                dns_servers(1) = "208.67.220.220"
            Case "FoolDNS"
                dns_servers(0) = "87.118.111.215"
                dns_servers(1) = "81.174.67.134"
            Case "Dynamic DNS"
                set_dynamic_dns()
                Exit Sub
            Case "OpenDNS Family Shield"
                dns_servers(0) = "208.67.222.123"
                dns_servers(1) = "208.67.220.123"
            Case "Norton DNS"
                dns_servers(0) = "198.153.192.1"
                dns_servers(1) = "198.153.194.1"
            Case "DNS Advantage"
                dns_servers(0) = "156.154.70.1"
                dns_servers(1) = "156.154.71.1"
            Case "ScrubIt"
                dns_servers(0) = "67.138.54.100"
                dns_servers(1) = "207.225.209.66"
        End Select

        ' The two servers are joined with a plain comma, which setDNS splits on again.
        setDNS(CStr(AdapterComboBox.SelectedItem), dns_servers(0) & "," & dns_servers(1))
        ' Reuses the adapter handler to read the DNS settings again and reselect the preset, so
        ' the view shows what the system now reports.
        AdapterComboBox_SelectionChangeCommitted(sender, e)
    End Sub

    Private Sub AdapterComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdapterComboBox.SelectionChangeCommitted
        Dim adapters() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces
        If adapters.Length > 0 Then
            For Each network_interface In adapters
                ' Matching is by Description. If several adapters share one, each match rewrites
                ' the text box and the last one wins.
                If network_interface.Description = AdapterComboBox.SelectedItem Then

                    Me.DNSTextBox.Text = "Description: " & network_interface.Description & vbCrLf & "Type: " & network_interface.NetworkInterfaceType.ToString & vbCrLf & "Status: " & network_interface.OperationalStatus.ToString & vbCrLf & "ID: " & network_interface.Id
                    Dim dns_addresses As String = ""
                    Me.GetDnsAddresses(dns_addresses)
                    Me.DNSTextBox.Text = "DNS Addresses: " & dns_addresses & vbCrLf & DNSTextBox.Text
                    Me.Select_DNS_From_List(dns_addresses)

                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Joins, with " , ", the DNS servers of every non-loopback adapter whose Description equals
    ''' the combo selection, in the exact format Select_DNS_From_List expects. The result stays
    ''' Nothing when nothing matches.
    ''' </summary>
    Public Sub GetDnsAddresses(ByRef dns_address As String)
        dns_address = Nothing
        Dim adapters() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces
        For Each netadapter In adapters
            ' IP properties are fetched for every adapter, before the description test.
            Dim ip As IPInterfaceProperties = netadapter.GetIPProperties
            Dim myDNSServers As IPAddressCollection = ip.DnsAddresses
            If netadapter.Description = AdapterComboBox.SelectedItem Then
                If myDNSServers.Count > 0 Then
                    For Each dns In myDNSServers
                        If netadapter.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                            If (dns_address = Nothing) Then
                                dns_address = dns_address & dns.ToString
                            Else : dns_address = dns_address & " , " & dns.ToString
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    Private Sub DNSPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DNSPictureBox.Click
        ' Each named preset opens its provider's page, while the custom and automatic entries only
        ' explain themselves in a message.
        Select Case DNSComboBox.SelectedItem
            Case "Original / Custom"
                MsgBox("These are the original DNS settings that existed when you started using this application or the custom settings you entered when you manually changed the dns.", MsgBoxStyle.Information, My.Application.Info.Title)
            Case "Google DNS"
                Process.Start("https://developers.google.com/speed/public-dns/")
            Case "OpenDNS"
                Process.Start("http://www.opendns.com/business-solutions/premium-dns/benefits/")
            Case "FoolDNS"
                Process.Start("http://www.fooldns.com/fooldns-community/english-version/")
            Case "Dynamic DNS"
                MsgBox("This enables the automatic assignment of the DNS (no custom settings).", MsgBoxStyle.Information, My.Application.Info.Title)
            Case "OpenDNS Family Shield"
                Process.Start("http://www.opendns.com/home-solutions/parental-controls")
            Case "Norton DNS"
                Process.Start("https://dns.norton.com/dnsweb/dnsForHome.do")
            Case "DNS Advantage"
                Process.Start("http://dnsadvantage.com/dnsadv/index.html")
            Case "ScrubIt"
                Process.Start("http://www.scrubit.com/")
        End Select
    End Sub

    Sub setDNS(ByVal NIC As String, ByVal DNS As String)
        Dim OSVer As Version
        OSVer = Environment.OSVersion.Version

        ' Version 6.1 and later use WMI. Earlier versions run netsh against the adapter chosen in
        ' the combo; that branch ignores NIC.
        If OSVer >= New Version(6, 1) Then 'Windows 7 and above Win32 objects:
            Dim MC As New ManagementClass("Win32_NetworkAdapterConfiguration")
            Dim MOC As ManagementObjectCollection = MC.GetInstances()

            For Each MO As ManagementObject In MOC
                If CBool(MO.Item("IPEnabled")) = True Then
                    ' Caption carries an index prefix in front of the description, so a substring
                    ' match is used. An adapter whose description contains another adapter's
                    ' description would also match.
                    If MO.Item("Caption").ToString.Contains(NIC) = True Then
                        Dim NewDNS As ManagementBaseObject
                        Try
                            NewDNS = MO.GetMethodParameters("SetDNSServerSearchOrder")
                            NewDNS("DNSServerSearchOrder") = DNS.Split(",")
                            MO.InvokeMethod("SetDNSServerSearchOrder", NewDNS, Nothing)
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If
                End If
            Next
        Else
            Dim adapters() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces

            For Each InterfaceDNS In adapters
                If InterfaceDNS.Description = AdapterComboBox.SelectedItem Then

                    Me.Cursor = Windows.Forms.Cursors.WaitCursor

                    Dim pri As String() = DNS.Split(",")

                    Dim ntcmd As New Process
                    Dim stdout As String
                    ntcmd.StartInfo.CreateNoWindow = True
                    ntcmd.StartInfo.UseShellExecute = False
                    ntcmd.StartInfo.RedirectStandardOutput = True
                    ntcmd.StartInfo.FileName = "netsh"
                    ' "delete ... all" clears the existing servers first, so the two adds make up
                    ' the whole list, and index=1 and index=2 fix their order.
                    ntcmd.StartInfo.Arguments = "interface ip delete dns name=""" + InterfaceDNS.Name + """ all"
                    ntcmd.Start()
                    ntcmd.WaitForExit()
                    ' stdout starts as Nothing. VB's += treats that as an empty string, so the
                    ' three outputs simply add up.
                    stdout += ntcmd.StandardOutput.ReadToEnd()
                    ntcmd.StartInfo.Arguments = "interface ip add dns name=""" + InterfaceDNS.Name + """ addr=" + pri(0) + " index=1"
                    ntcmd.Start()
                    ntcmd.WaitForExit()
                    stdout += ntcmd.StandardOutput.ReadToEnd()
                    ntcmd.StartInfo.Arguments = "interface ip add dns name=""" + InterfaceDNS.Name + """ addr=" + pri(1) + " index=2"
                    ntcmd.Start()
                    ntcmd.WaitForExit()
                    stdout += ntcmd.StandardOutput.ReadToEnd()

                    Me.Cursor = Windows.Forms.Cursors.Arrow

                    ' Success is shown only when all three runs printed exactly "Ok." followed by
                    ' a blank line. Any other output shows no message.
                    If stdout = "Ok." & vbCrLf & vbCrLf & "Ok." & vbCrLf & vbCrLf & "Ok." & vbCrLf & vbCrLf Then
                        MsgBox("DNS Change successfull.", MsgBoxStyle.Information, My.Application.Info.Title)
                    End If

                End If
            Next
        End If
    End Sub

End Class
