Imports System.Management
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parameterless Sub signatures, so any argument-free routine in the form can be wrapped by
    ''' either delegate type.
    ''' </summary>
    Private Delegate Sub CleanFilesDelegate()
    Private Delegate Sub CleanNTFilesDelegate()

    Public Sub Select_DNS_From_List(ByVal dnses As String)
        Select Case dnses
            Case "8.8.8.8 , 8.8.4.4"
                Me.DNSComboBox.SelectedItem = "Google DNS"
            Case "208.67.222.222 , 208.67.220.220"
                Me.DNSComboBox.SelectedItem = "OpenDNS"
            Case "87.118.111.215 , 81.174.67.134"
                Me.DNSComboBox.SelectedItem = "FoolDNS"
            ' A lone private gateway address on either subnet selects the automatic entry.
            ' DNSButton_Click treats the same two addresses as dynamic, so these cases must stay
            ' in step with that check.
            Case "192.168.2.1"
                Me.DNSComboBox.SelectedItem = "Dynamic DNS"
            Case "192.168.1.1"
                Me.DNSComboBox.SelectedItem = "Dynamic DNS"
            Case "208.67.222.123 , 208.67.220.123"
                Me.DNSComboBox.SelectedItem = "OpenDNS Family Shield"
            Case "198.153.192.1 , 198.153.194.1"
                Me.DNSComboBox.SelectedItem = "Norton DNS"
            Case "156.154.70.1 , 156.154.71.1"
                Me.DNSComboBox.SelectedItem = "DNS Advantage"
            Case "67.138.54.100 , 207.225.209.66"
                Me.DNSComboBox.SelectedItem = "ScrubIt"
            ' Any other text lands here, including Nothing from GetDnsAddresses when the adapter
            ' has no servers, because Nothing matches none of the literal cases.
            Case Else
                Me.DNSComboBox.SelectedItem = "Original / Custom"
        End Select
    End Sub

    ''' <summary>
    ''' Shared, so it reads no form state. For each WMI adapter configuration that is IP-enabled and
    ''' whose Caption equals nicName exactly, it turns DHCP on and then clears the static DNS list.
    ''' </summary>
    Public Shared Sub SetDHCP(ByVal nicName As String)
        Dim mc = New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moc = mc.GetInstances()

        For Each mo As ManagementObject In moc
            If CBool(mo("IPEnabled")) AndAlso mo("Caption").Equals(nicName) Then
                Dim newDNS = mo.GetMethodParameters("SetDNSServerSearchOrder")
                ' Setting the search order to Nothing empties the static server list, so DNS then
                ' comes from DHCP.
                newDNS("DNSServerSearchOrder") = Nothing
                ' DHCP is enabled before the DNS list is cleared, and both calls use the same
                ' ManagementObject instance.
                mo.InvokeMethod("EnableDHCP", Nothing, Nothing)
                mo.InvokeMethod("SetDNSServerSearchOrder", newDNS, Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matches the adapter by Description against the combo selection, but passes its Name to
    ''' netsh, because netsh addresses the connection name rather than the description. Afterwards
    ''' the info text and the preset selection are rebuilt exactly as
    ''' AdapterComboBox_SelectionChangeCommitted rebuilds them.
    ''' </summary>
    Public Sub set_dynamic_dns()
        For Each adapter As System.Net.NetworkInformation.NetworkInterface In _
            System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

            If adapter.Description = Me.AdapterComboBox.SelectedItem Then

                ' The name is wrapped in Chr(34) quotes because connection names can contain
                ' spaces. Wait=True blocks the UI thread until netsh exits, so the DNS read below
                ' already sees the new setting.
                Microsoft.VisualBasic.Shell("netsh interface ip set dns " & Chr(34) & adapter.Name & Chr(34) & " dhcp", _
                      AppWinStyle.Hide, True)

                Me.DNSTextBox.Text = "Description: " & adapter.Description & vbCrLf & _
                    "Type: " & adapter.NetworkInterfaceType.ToString & vbCrLf & _
                    "Status: " & adapter.OperationalStatus.ToString & vbCrLf & _
                    "ID: " & adapter.Id

                Dim dns_addresses As String = ""
                GetDnsAddresses(dns_addresses)
                ' The DNS line is placed in front of the adapter details, so it shows first.
                Me.DNSTextBox.Text = "DNS Addresses: " & dns_addresses & vbCrLf & Me.DNSTextBox.Text
                Select_DNS_From_List(dns_addresses)

            End If

        Next
    End Sub

    ''' <summary>
    ''' The FileStream is opened before the Try, so a failure to open the file reaches the caller
    ''' unhandled. Only a SerializationException is turned into a message. Finally closes the stream
    ''' on success and on failure alike.
    ''' </summary>
    Public Sub serialize(ByVal myObject As Object, ByVal Filename As String, ByVal FileMode As IO.FileMode)
        'Opens a file and serializes the object into it in binary format.
        Dim fs As New FileStream(Filename, FileMode)
        ' BinaryFormatter writes the full type information of the object graph, so deserialize can
        ' return a value of the same type without being told what that type is.
        Dim mySerializer As New BinaryFormatter
        Try
            mySerializer.Serialize(fs, myObject)
        Catch e As SerializationException
            MsgBox("Data could not be saved in disk.")
        Finally
            fs.Close()
        End Try
    End Sub

    'Deserializes an instance from the file.
    Public Sub deserialize(ByRef myObject As Object, ByVal Filename As String)

        ' When the file is missing, the method does nothing and myObject keeps whatever the caller
        ' passed in. DNSButton_Click passes a plain New Object in that case.
        If File.Exists(Filename) = True Then

            Dim fs As New FileStream(Filename, FileMode.Open)
            Try
                Dim DeSerializer As New BinaryFormatter
                ' ByRef lets the deserialized graph replace the caller's variable. Its runtime
                ' type is whatever was stored, so the caller must cast it.
                myObject = DeSerializer.Deserialize(fs)
            Catch e1 As ArgumentNullException
                MsgBox("The file could not be accessed.")
            Catch e As SerializationException
                MsgBox("The application failed to retrieve the file.")
            Finally
                fs.Close()
            End Try


        End If

    End Sub

    ''' <summary>
    ''' Disk Cleanup is started twice with the same slot number. /sageset opens the settings dialog
    ''' and stores the user's choices under that slot, and /sagerun then cleans with those stored
    ''' choices. The wait makes sure the choices exist before the run reads them.
    ''' </summary>
    Private Sub CleanupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanupButton.Click
        Dim settings As Process = Process.Start("Cleanmgr", "/sageset:65535")
        ' Process.Start can return Nothing when no new process is created. In that case the run is
        ' started without waiting.
        If settings IsNot Nothing Then settings.WaitForExit()
        Process.Start("Cleanmgr", "/sagerun:65535")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Shows the user the steps to follow first, then opens the Internet Options control panel
        ' applet through the shell.
        MsgBox("In the window that will open, click 'Delete...' then click 'Delete' again.", MsgBoxStyle.Information, My.Application.Info.Title)
        Process.Start("inetcpl.cpl")
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AntiSpyLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AntiSpyLabel2.LinkClicked
        Process.Start("http://www.brightfort.com/spywareblaster.html")
        Process.Start("http://www.safer-networking.org/dl/")
    End Sub

    Private Sub RegistrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrationToolStripMenuItem.Click
        ' InputBox returns an empty string both on Cancel and on blank input, so both leave
        ' silently below.
        Dim licKey As String = InputBox("Please enter the serial number you received after your purchase:", "Enter license key...")
        If (licKey = "") Then Return

        ' The key is accepted only if it decrypts with this passphrase and the plain text contains
        ' the marker. A key that fails to decrypt throws instead, and the Catch reports it with
        ' the same invalid-key message.
        Dim sDes As Simple3Des
        sDes = New Simple3Des("wp1-007")

        Try

            If (sDes.DecryptData(licKey).Contains("ippo") = False) Then
                MsgBox("The serial key you entered is invalid. You must buy the product in order to get a valid serial number.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Return
            End If

            ' The False argument overwrites any earlier reg.key next to the executable instead of
            ' appending to it.
            My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\reg.key", licKey, False)
            ' The End statement after this message stops the whole application at once, so the key
            ' is only read at the next start.
            MsgBox("Thank you for purchasing the product! Your license will be activated in the next program start.", MsgBoxStyle.Information, My.Application.Info.Title)
            End

        Catch ex As Exception
            MsgBox("The serial key you entered is invalid. You must buy the product in order to get a valid serial number.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
            Return

        End Try
    End Sub

    Private Sub BuyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyToolStripMenuItem.Click
        Process.Start("http://www.software-vendor.example")
    End Sub

    Private Sub NewFolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewFolderButton.Click
        Try

            ' Imports the bundled .reg file silently, then copies the bundled INF file into the
            ' Windows folder and installs its DefaultInstall section through setupapi. Both files
            ' must sit next to the executable.
            Dim res As New Process
            res.StartInfo.RedirectStandardOutput = False
            res.StartInfo.UseShellExecute = True
            res.StartInfo.CreateNoWindow = False
            res.StartInfo.FileName = "regedit"
            res.StartInfo.Arguments = "/s """ & My.Application.Info.DirectoryPath & "\NewFolderFix.reg"""

            res.Start()
            ' Waiting here makes the registry import finish before the INF install starts.
            res.WaitForExit()

            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\NewFolderFix2.inf", Environment.GetEnvironmentVariable("windir") & "\NewFolderFix2.inf", True)

            ' The same Process object is reused: changing its StartInfo and calling Start again
            ' launches a second, separate process.
            res.StartInfo.FileName = "rundll32.exe"
            res.StartInfo.Arguments = "setupapi,InstallHinfSection DefaultInstall 132 " & Environment.GetEnvironmentVariable("windir") & "\NewFolderFix2.inf"

            res.Start()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary>
    ''' Force-ends every explorer.exe instance and waits for taskkill to exit before starting a
    ''' fresh one, so the old and new shells never run side by side.
    ''' </summary>
    Private Sub ShellButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShellButton.Click
        Try
            Dim res As New Process
            res.StartInfo.UseShellExecute = False
            res.StartInfo.CreateNoWindow = True
            res.StartInfo.FileName = "taskkill"
            res.StartInfo.Arguments = "/f /im explorer.exe"
            res.Start()
            res.WaitForExit()
            ' Arguments is cleared so the taskkill switches are not passed on to explorer.
            res.StartInfo.FileName = "explorer.exe"
            res.StartInfo.Arguments = ""
            res.Start()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary>
    ''' Stops the spooler and waits before deleting the queued job files, because a running spooler
    ''' may hold them open. Then it restarts the service and waits for that to finish.
    ''' </summary>
    Private Sub PrinterButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrinterButton.Click
        Try
            Dim res As New Process
            res.StartInfo.UseShellExecute = False
            res.StartInfo.CreateNoWindow = True
            res.StartInfo.FileName = "net"
            res.StartInfo.Arguments = "stop spooler"
            res.Start()
            res.WaitForExit()
            ' Only files directly inside PRINTERS are deleted. An exception on any single file
            ' jumps straight to the Catch and skips the restart below.
            For Each job As String In Directory.GetFiles(Environment.GetEnvironmentVariable("windir") & "\System32\spool\PRINTERS")
                File.Delete(job)
            Next
            res.StartInfo.Arguments = "start spooler"
            res.Start()
            res.WaitForExit()
            MsgBox("The printer queue has been cleared.", MsgBoxStyle.Information, My.Application.Info.Title)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary>
    ''' Runs netsh winsock reset hidden and waits for it to exit. The reset only takes effect after
    ''' the computer restarts.
    ''' </summary>
    Private Sub Winsock_reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Winsock_reset.Click
        Try
            Dim res As New Process
            res.StartInfo.UseShellExecute = False
            res.StartInfo.CreateNoWindow = True
            res.StartInfo.FileName = "netsh"
            res.StartInfo.Arguments = "winsock reset"
            res.Start()
            res.WaitForExit()
            MsgBox("Winsock has been reset. You must restart the computer to complete the reset.", MsgBoxStyle.Information, My.Application.Info.Title)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary>
    ''' Checkbox clicks are grouped by the handler each one calls, not by the prefix of its name.
    ''' RegMiscLogonInfoBox and RegSecMiscStoreUserBox both go to PolLogToggleHandler. The CType
    ''' cast works only because these handlers are wired to CheckBox controls; any other sender
    ''' would throw InvalidCastException.
    ''' </summary>
    Private Sub RegMiscLogonInfoBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegMiscLogonInfoBox.Click
        PolLogToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegSecInstallerBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSecInstallerBox.Click
        PolUACToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegSecUACBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSecUACBox.Click
        PolUACToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegSecUACUserBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSecUACUserBox.Click
        PolUACToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegSecUACSecPromptBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSecUACSecPromptBox.Click
        PolUACToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegSecMiscStoreUserBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSecMiscStoreUserBox.Click
        PolLogToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegSecSecLocBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSecSecLocBox.Click
        PolUACToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegSecUIASecDescBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSecUIASecDescBox.Click
        PolUACToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegSecUACVirtBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSecUACVirtBox.Click
        PolUACToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegSecUACAdminTokenBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSecUACAdminTokenBox.Click
        PolUACToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegLogEnfSCBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegLogEnfSCBox.Click
        PolLogToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegLogUndockBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegLogUndockBox.Click
        PolLogToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegLogShutwoLogBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegLogShutwoLogBox.Click
        PolLogToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegSecUACValAdminSigBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSecUACValAdminSigBox.Click
        PolUACToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    ''' <summary>
    ''' The four RegExp boxes all share PolExplorerToggleHandler.
    ''' </summary>
    Private Sub RegExpActDeskForceBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegExpActDeskForceBox.Click
        PolExplorerToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegExpActDeskBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegExpActDeskBox.Click
        PolExplorerToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegExpRemADOptBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegExpRemADOptBox.Click
        PolExplorerToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

    Private Sub RegExpNoADChangesBox_Toggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegExpNoADChangesBox.Click
        PolExplorerToggleHandler(CType(sender, System.Windows.Forms.CheckBox), e)
    End Sub

End Class
