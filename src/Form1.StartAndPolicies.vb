Imports Microsoft.Win32
Imports System.Net.NetworkInformation
Imports System.Net
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Counter file in the user's local application data folder. It holds the encrypted number
        ' of free starts left and outlives My.Settings, so the first-run block runs only when the
        ' FirstRun setting is true and this file is also absent.
        Dim chickenkey As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\chicago.001"
        ' THIS IS A CUSTOM LICENSING SYSTEM. REGULAR USERS DON'T NEED TO CARE ABOUT THIS PART. SEE CODE FOR SERIAL VALIDATION.

        If My.Settings.FirstRun And Not My.Computer.FileSystem.FileExists(chickenkey) Then
            'FIRST RUN. SHOW DIALOG ETC

            Dim crypt As New Simple3Des("wp1-007")

            ' Seeds the counter with 10, encrypted, and False overwrites instead of appending. The
            ' first run then falls through to the counter check further down, so it already uses
            ' one start and shows 10.
            My.Computer.FileSystem.WriteAllText(chickenkey, crypt.EncryptData("10"), False)

            MsgBox("This software is provided 'as-is', without any express or implied warranties whatsoever. In no event will the authors, partners or contributors be held liable for any damages, claims or other liabilities direct or indirect, arising from the use of this software." & vbCrLf & vbCrLf & "For more info, please read the License Agreement.", MsgBoxStyle.Information, My.Application.Info.Title & " - DISCLAIMER NOTICE")
            'BACK UP HOSTS AND DNS ENTRIES
            Cursor = Cursors.WaitCursor
            ' DataBasePath under the Tcpip parameters names the folder that holds the live HOSTS
            ' file. The copy goes beside the executable and overwrites any earlier Hosts_default.
            Dim TcpLive As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\services\Tcpip\Parameters", True)
            Dim Path As String = CType(TcpLive.GetValue("DataBasePath"), String)
            TcpLive.Close()
            FileIO.FileSystem.CopyFile(Path & "\HOSTS", My.Application.Info.DirectoryPath & "\Hosts_default", True)
            Dim adaptersl As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
            Dim s(adaptersl.Length - 1, 2) As String, I As Integer = 0
            For Each ni As NetworkInterface In adaptersl
                Dim properties As IPInterfaceProperties = ni.GetIPProperties()
                Dim dnsaddr As IPAddressCollection = properties.DnsAddresses
                If dnsaddr.Count > 0 Then
                    ' Loopback adapters, and adapters with no DNS servers, leave no row.
                    If ni.NetworkInterfaceType = NetworkInterfaceType.Loopback Then Continue For 'Skip Loopback
                    s(I, 0) = dnsaddr.Item(0).ToString
                    ' Only exactly two addresses fill the second column. One address, or three or
                    ' more, store "Nothing".
                    If dnsaddr.Count = 2 Then
                        s(I, 1) = dnsaddr.Item(1).ToString
                    Else
                        s(I, 1) = "Nothing"
                    End If
                    s(I, 2) = ni.Description
                    I += 1
                End If
            Next
            ' The whole array goes to serialize with FileMode.Create, including any empty trailing
            ' rows.
            serialize(s, My.Application.Info.DirectoryPath & "\dnslist.txt", IO.FileMode.Create)
            ' FirstRun is cleared and saved only after both backups have been written. If either
            ' backup throws, the next start tries again, but only while the counter file is still
            ' missing.
            My.Settings.FirstRun = False
            My.Settings.Save()
            Cursor = Cursors.Arrow

            If MsgBox("A backup copy of your dns adresses and Hosts file has been made. You can create a System Restore Point, or even set the program to auto-create one for you at every startup from the 'Restore Point' menu." & vbCrLf & vbCrLf & "Would you like to create a System Restore Point now?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.Yes Then
                ' The restore point is made on its own thread so loading goes on.
                ' CreateRestorePoint shows its own result message.
                Dim newwindowsthread As New Threading.Thread(AddressOf CreateRestorePoint)
                newwindowsthread.Start()
            End If
        End If

        ' Uses the same key text as the first-run writer and the decrement below, so it can
        ' decrypt what they stored.
        Dim crypto As New Simple3Des("wp1-007")

        ' A reg.key file beside the executable takes precedence. While it exists, the free-start
        ' counter is neither read nor decremented.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\reg.key") Then
            Try
                ' The decrypted text must contain the marker string to pass. Text that is not
                ' Base64, or that does not decrypt, throws into the Catch, which treats it the
                ' same way: the file is deleted and the form closes.
                Dim encrypted As String = crypto.DecryptData(My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\reg.key"))
                If encrypted.Contains("callatec") Then
                Else
                    MsgBox("The serial key you entered is invalid. You must buy the product in order to get a valid serial number.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\reg.key")
                    ' Return stops the rest of Load, including the update check and policy
                    ' loading, once Close has been requested.
                    Me.Close()
                    Return
                End If
            Catch ex As Exception
                MsgBox("The serial key you entered is invalid. You must buy the product in order to get a valid serial number." & vbCrLf & vbCrLf & "Error: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\reg.key")
                Me.Close()
                Return
            End Try
        Else
            Try
                ' Text that does not decrypt, or does not parse as an integer, throws. The Catch
                ' then ends the program.
                Dim usesleft As Integer = CInt(crypto.DecryptData(My.Computer.FileSystem.ReadAllText(chickenkey)))
                If usesleft = 0 Then
                    ' AbortRetryIgnore (2) plus OkCancel (1) adds up to 3, which is the
                    ' YesNoCancel button set. That is why the reply is tested against Yes and No.
                    Dim reply As DialogResult = MsgBox("You have no more free uses left." & vbCrLf & vbCrLf & "To buy the app, click 'Yes'" & vbCrLf & "To enter licence key, click 'No'" & vbCrLf & "To exit, click 'Cancel'", MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel, My.Application.Info.Title & " - No free uses left")
                    If reply = DialogResult.Yes Then
                        Process.Start("http://www.torrilin.example")
                    ElseIf reply = DialogResult.No Then
                        ' After the buy page or the registration handler, and also after Cancel,
                        ' the form still closes.
                        Me.RegistrationToolStripMenuItem_Click(sender, e)
                    End If
                    Me.Close()
                    Return
                Else
                    ' Example: a counter of 10 shows "10 uses left" and writes 9. After the start
                    ' that writes 0, the next start is blocked.
                    MsgBox("You have " + usesleft.ToString + " uses left." + vbCrLf + vbCrLf + "To buy the app, click Help->Buy.", MsgBoxStyle.Information, My.Application.Info.Title)
                    usesleft = usesleft - 1
                    ' The Integer is turned into text implicitly before encryption, which matches
                    ' the CInt read above.
                    My.Computer.FileSystem.WriteAllText(chickenkey, crypto.EncryptData(usesleft), False)
                End If
            Catch ex As Exception
                MsgBox("Problem with the licensing system detected. The application will now end.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Me.Close()
                Return
            End Try
        End If
        ' THIS IS A CUSTOM LICENSING SYSTEM. REGULAR USERS DON'T NEED TO CARE ABOUT THIS PART. SEE CODE FOR SERIAL VALIDATION.

        ' AUTOUPDATE AND AUTOMATIC RESTORE POINT

        If My.Settings.AutoRestore Then
            ' The menu check mark mirrors the saved setting at start, and the menu handlers write
            ' it back.
            Me.AutocreateARestorePointAtSStartToolStripMenuItem.Checked = True
            Dim newwindowsthread As New Threading.Thread(AddressOf CreateRestorePoint)
            newwindowsthread.Start()
        End If
        If My.Settings.AutoUpdate Then
            Me.AutocheckForUpdatesToolStripMenuItem.Checked = True
            ' The update check runs on a thread. This path does not set ManualUpdate, so unless
            ' that is already True, only a newer version produces a message.
            Dim newwindowsthread As New Threading.Thread(AddressOf CheckForUpdates)
            newwindowsthread.Start()
        End If

        '/ AUTOUPDATE AND AUTOMATIC RESTORE POINT


        '                       LOADING POLICIES

        Dim CurrentKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
        ' Major version 6 and above means Windows Vista and later, where the UAC values exist. On
        ' older versions the whole UAC group is disabled instead.
        Dim MyVersion As System.Version = Environment.OSVersion.Version
        ' UAC SECURITY POLICIES
        If MyVersion.Major >= 6 Then
            Try
                ' The values 1, 2 and 0 map to checked, indeterminate and unchecked, and any other
                ' value leaves the box as it is. A missing key leaves CurrentKey as Nothing, and
                ' the resulting NullReferenceException is swallowed.
                If CStr(CurrentKey.GetValue("ConsentPromptBehaviorAdmin")) = "1" Then RegSecUACAdminBox.CheckState = CheckState.Checked
                If CStr(CurrentKey.GetValue("ConsentPromptBehaviorAdmin")) = "2" Then RegSecUACAdminBox.CheckState = CheckState.Indeterminate
                If CStr(CurrentKey.GetValue("ConsentPromptBehaviorAdmin")) = "0" Then RegSecUACAdminBox.CheckState = CheckState.Unchecked
            Catch ex As System.NullReferenceException
            End Try
            ' regobj is an untyped Object, so Checked and Tag are reached by late binding. The
            ' same variable is reused by the later loops.
            Dim regobj
            For Each regobj In RegSecurityUACGroup.Controls
                Try
                    ' Only check boxes with a Tag take part, and the Tag is the registry value
                    ' name. A missing value reads as "0", so only a stored 1 checks the box.
                    If regobj.GetType.ToString = "System.Windows.Forms.CheckBox" Then
                        If Not regobj.Tag = Nothing Then
                            If CurrentKey.GetValue(CStr(regobj.Tag), "0").ToString <> "1" Then
                                regobj.Checked = False
                            Else
                                regobj.Checked = True
                            End If
                        End If
                    End If
                Catch ex As System.NullReferenceException
                End Try
            Next
        Else
            RegSecurityUACGroup.Enabled = False
        End If
        '/ UAC SECURITY POLICIES

        ' EXPLORER CONFIGURATION POLICIES
        CurrentKey?.Close()
        CurrentKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
        ' Clear empties the group, including the delete-confirmation radios and label. AddRange
        ' restores only these five, and the Finally further down puts the radios and label back.
        ' Any other control in the group is dropped.
        ExplorerGroup.Controls.Clear()
        ExplorerGroup.Controls.AddRange({RegExpActDeskForceBox, RegExpActDeskBox, LinkLabel1, RegExpNoADChangesBox, RegExpRemADOptBox})
        For Each regobj In ExplorerGroup.Controls
            Try
                If regobj.GetType.ToString = "System.Windows.Forms.CheckBox" Then
                    If Not regobj.Tag = Nothing Then
                        If CurrentKey.GetValue(CStr(regobj.Tag), "0").ToString <> "1" Then
                            regobj.Checked = False
                        Else
                            regobj.Checked = True
                        End If
                    End If
                End If
            Catch ex As System.NullReferenceException
                ' Unlike the UAC loop, a failure here is shown to the user together with the
                ' control and its Tag.
                MsgBox(ex.Message + " Category: explorer Control: " + regobj.ToString + " Tag: " + regobj.tag)
            End Try
        Next
        '/ EXPLORER CONFIGURATION POLICIES

        ' LOGON SCREEN
        CurrentKey?.Close()
        ' Logon options are read from the same System key as the UAC options.
        CurrentKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
        For Each regobj In RegLogGroup.Controls
            Try
                If regobj.GetType.ToString = "System.Windows.Forms.CheckBox" Then
                    If Not regobj.Tag = Nothing Then
                        If CurrentKey.GetValue(CStr(regobj.Tag), "0").ToString <> "1" Then
                            regobj.Checked = False
                        Else
                            regobj.Checked = True
                        End If
                    End If
                End If
            Catch ex As System.NullReferenceException
                MsgBox(ex.Message + "Category: logon Control: " + regobj.ToString + " Tag: " + regobj.tag)
            End Try
        Next
        '/ LOGON SCREEN
        '/ ENABLE FILE DELETE CONFIRMATION
        CurrentKey?.Close()
        CurrentKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
        Try
            ' The DWord comes back boxed, and the late-bound comparison with "1" and "0" compares
            ' it as a number. A missing value matches neither and selects the disabled radio. A
            ' missing key reaches the same radio through the Catch.
            If CurrentKey.GetValue("ConfirmFileDelete") = "1" Then
                ExpDelONRadio.Checked = True
            ElseIf CurrentKey.GetValue("ConfirmFileDelete") = "0" Then
                ExpDelOFFRadio.Checked = True
            Else : ExpDelDisabledRadio.Checked = True
            End If
        Catch ex As System.NullReferenceException
            ExpDelDisabledRadio.Checked = True
        Finally
            ' Runs whether or not the read failed, so the radios and label always rejoin the
            ' group.
            ExplorerGroup.Controls.AddRange({ExpDelDisabledRadio, ExpDelOFFRadio, ExpDelONRadio, LockDelLabel})
        End Try
        CurrentKey?.Close()
        '/ ENABLE FILE DELETE CONFIRMATION
        '/ LOADING POLICIES
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' The box's three states write 1, 2 or 0 to ConsentPromptBehaviorAdmin, the reverse of the
    ''' mapping used at load. SetValue turns the string into a DWord.
    ''' </summary>
    Private Sub RegSecUACAdminBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegSecUACAdminBox.Click
        Dim polkey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
        Select Case RegSecUACAdminBox.CheckState
            Case CheckState.Checked
                polkey.SetValue("ConsentPromptBehaviorAdmin", "1", RegistryValueKind.DWord)
            Case CheckState.Indeterminate
                polkey.SetValue("ConsentPromptBehaviorAdmin", "2", RegistryValueKind.DWord)
            Case CheckState.Unchecked
                polkey.SetValue("ConsentPromptBehaviorAdmin", "0", RegistryValueKind.DWord)
        End Select
        polkey.Close()
    End Sub
    Private Sub RegSecLegalNoticeCapButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSecLegalNoticeCapButton.Click
        Dim polkey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
        ' The input box is pre-filled with the stored caption, or empty when none is stored.
        ' Cancel returns an empty string, and that empty string is written as the caption.
        polkey.SetValue("legalnoticecaption", InputBox("Please enter the caption of the notice:", "Legal Notice Caption", polkey.GetValue("legalnoticecaption", "").ToString), RegistryValueKind.String)
    End Sub
    Private Sub RegSecLegalNoticeTxtButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSecLegalNoticeTxtButton.Click
        Dim polkey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
        ' As with the caption, the stored text pre-fills the box, and Cancel writes an empty
        ' string.
        polkey.SetValue("legalnoticetext", InputBox("Please enter the text of the notice:", "Legal Notice Text", polkey.GetValue("legalnoticetext", "").ToString), RegistryValueKind.String)
    End Sub
    Private Sub ExpDelRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpDelDisabledRadio.Click, ExpDelOFFRadio.Click, ExpDelONRadio.Click
        Dim polkey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
        ' The sender decides the result: ON writes 1 and OFF writes 0. The disabled radio deletes
        ' the value so the policy is unset, and False keeps DeleteValue from throwing when the
        ' value is already absent.
        If sender Is ExpDelONRadio Then
            polkey.SetValue("ConfirmFileDelete", "1", RegistryValueKind.DWord)
        ElseIf sender Is ExpDelOFFRadio Then
            polkey.SetValue("ConfirmFileDelete", "0", RegistryValueKind.DWord)
        Else
            polkey.DeleteValue("ConfirmFileDelete", False)
        End If
    End Sub
#Region "GROUP EVENT HANDLERS"
    ''' <summary>
    ''' Flips the System policy value named by the box's Tag: anything other than 1 becomes 1, and 1
    ''' becomes 0. The new value follows what was stored, not the box's Checked state.
    ''' </summary>
    Private Sub PolLogToggleHandler(ByVal sender As CheckBox, ByVal e As System.EventArgs)
        Dim polkey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
        Try
            If polkey.GetValue(CStr(sender.Tag)).ToString <> "1" Then
                polkey.SetValue(CStr(sender.Tag), "1", RegistryValueKind.DWord)
            Else
                polkey.SetValue(CStr(sender.Tag), "0", RegistryValueKind.DWord)
            End If
            polkey.Close()
        Catch ex As System.NullReferenceException
            ' A missing value makes GetValue return Nothing, so ToString throws. The value is then
            ' written from the box instead; for example, a box that was just checked writes 1.
            If sender.Checked = False Then
                polkey.SetValue(CStr(sender.Tag), "0", RegistryValueKind.DWord)
            Else
                polkey.SetValue(CStr(sender.Tag), "1", RegistryValueKind.DWord)
            End If
            polkey.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The same flip as the logon handler, on the same System key, for the UAC group's boxes.
    ''' </summary>
    Private Sub PolUACToggleHandler(ByVal sender As CheckBox, ByVal e As System.EventArgs)
        Dim polkey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\System", True)
        Try
            If polkey.GetValue(CStr(sender.Tag)).ToString <> "1" Then
                polkey.SetValue(CStr(sender.Tag), "1", RegistryValueKind.DWord)
            Else
                polkey.SetValue(CStr(sender.Tag), "0", RegistryValueKind.DWord)
            End If
            polkey.Close()
        Catch ex As System.NullReferenceException
            If sender.Checked = False Then
                polkey.SetValue(CStr(sender.Tag), "0", RegistryValueKind.DWord)
            Else
                polkey.SetValue(CStr(sender.Tag), "1", RegistryValueKind.DWord)
            End If
            polkey.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The same flip, but under the Explorer policies key.
    ''' </summary>
    Private Sub PolExplorerToggleHandler(ByVal sender As CheckBox, ByVal e As System.EventArgs)
        Dim polkey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
        Try
            If polkey.GetValue(CStr(sender.Tag)).ToString <> "1" Then
                polkey.SetValue(CStr(sender.Tag), "1", RegistryValueKind.DWord)
            Else
                polkey.SetValue(CStr(sender.Tag), "0", RegistryValueKind.DWord)
            End If
            polkey.Close()
        Catch ex As System.NullReferenceException
            If sender.Checked = False Then
                polkey.SetValue(CStr(sender.Tag), "0", RegistryValueKind.DWord)
            Else
                polkey.SetValue(CStr(sender.Tag), "1", RegistryValueKind.DWord)
            End If
            polkey.Close()
        End Try
    End Sub
#End Region
#Region "LINKLABELS EVENT HANDLERS"

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

    End Sub

#End Region

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Shown modally, so the menu stays blocked until the About box closes.
        AboutBox.ShowDialog()
    End Sub

    ''' <summary>
    ''' A manual restore point also runs on its own thread and reports through CreateRestorePoint's
    ''' message boxes.
    ''' </summary>
    Private Sub CreateARestorePointToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateARestorePointToolStripMenuItem.Click
        Dim newwindowsthread As New Threading.Thread(AddressOf CreateRestorePoint)
        newwindowsthread.Start()
    End Sub


    Private Sub AutocreateARestorePointAtSStartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutocreateARestorePointAtSStartToolStripMenuItem.Click
        ' Stores the item's Checked state as it is after the click and saves at once. The choice
        ' takes effect from the next start.
        If Me.AutocreateARestorePointAtSStartToolStripMenuItem.Checked Then
            My.Settings.AutoRestore = True
        Else
            My.Settings.AutoRestore = False
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. Every outcome, including a failure inside GetObject, ends in a
    ''' message box instead of an exception.
    ''' </summary>
    Private Sub CreateRestorePoint()
        ' in order for this line to work, you must enable systemrestore service and add a reference to system.management
        Try
            Dim system_restore As Object
            ' GetObject binds to the SystemRestore WMI class on the local machine through a
            ' moniker string.
            system_restore = GetObject("winmgmts:\\.\root\default:Systemrestore")
            If Not system_restore Is Nothing Then
                ' A return value of zero counts as success. Any other value reports failure.
                If system_restore.CreateRestorePoint("Windows Polisher Restore Point", 12, 100) = 0 Then
                    MsgBox("System Restore Point created successfully.", MsgBoxStyle.Information, Application.ProductName)
                Else : MsgBox("Could not create restore point!", MsgBoxStyle.Critical, Application.ProductName)
                End If
            End If
        Catch ex As Exception
            MsgBox("Could not create a restore point. Maybe System Restore Service is turned off?" + vbCrLf + "Error message:" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, My.Application.Info.Title)
        End Try

    End Sub

    Private Sub AutocheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutocheckForUpdatesToolStripMenuItem.Click
        ' Same pattern as the restore-point item, but storing AutoUpdate.
        If Me.AutocheckForUpdatesToolStripMenuItem.Checked Then
            My.Settings.AutoUpdate = True
        Else
            My.Settings.AutoUpdate = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub CheckForUpdatesNowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesNowToolStripMenuItem.Click
        ' Set before the thread starts so CheckForUpdates also reports "latest version" and
        ' errors. Checks started at load do not set it and stay quiet.
        ManualUpdate = True
        Dim newwindowsthread As New Threading.Thread(AddressOf CheckForUpdates)
        newwindowsthread.Start()
    End Sub

    Private Sub CheckForUpdates()
        Try
            ' The downloaded text is trimmed and parsed as a Version. Unparseable text or a
            ' network failure throws into the Catch.
            Dim latest As New Version(New WebClient().DownloadString("http://www.torrilin.example/version.txt").Trim())
            If latest > My.Application.Info.Version Then
                If MsgBox("Version " & latest.ToString & " is available. Would you like to open the download page?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.Yes Then
                    Process.Start("http://www.torrilin.example")
                End If
            ElseIf ManualUpdate Then
                MsgBox("You have the latest version.", MsgBoxStyle.Information, My.Application.Info.Title)
            End If
        Catch ex As Exception
            If ManualUpdate Then MsgBox("Could not check for updates." + vbCrLf + "Error message:" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, My.Application.Info.Title)
        End Try
        ' Reset after every check, whether it succeeded or failed, so a later automatic check is
        ' quiet again.
        ManualUpdate = False
    End Sub
End Class
