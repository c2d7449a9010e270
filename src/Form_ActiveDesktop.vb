' Shows and edits the registry value set under HKLM FilesNotToSnapshot, which lists files excluded
' from shadow copies, as a grouped list. Each registry value name becomes a list group and each
' string in that multi-string value becomes an item of the group. The button handlers edit only
' the list and record the names of touched groups in two CRLF-separated strings. ApplyButton_Click
' reads those strings and writes each changed group back to the registry or deletes it, so nothing
' reaches the registry until Apply is clicked.
Imports Microsoft.Win32
Public Class Form_ActiveDesktop
    ''' <summary>
    ''' CRLF-terminated names of registry values to delete on Apply; duplicates are harmless because
    ''' deleting a missing value does not throw.
    ''' </summary>
    Public group_to_be_deleted As String = ""
    ''' <summary>
    ''' CRLF-terminated names of groups whose items must be rewritten on Apply.
    ''' </summary>
    Public to_be_changed As String = ""
   
    Private Sub Form_ActiveDesktop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.DescriptionTextBox.Text = "Excluding Files from Shadow Copies" & vbCrLf & _
                                    "In Windows Vista and Windows Server 2008, the developer of a VSS writer or application may choose to exclude certain files from shadow copies." & _
                                    vbCrLf & _
                                    "The performance impact and shadow copy storage area (also called 'diff area') usage of a file in a shadow copy are directly related to the amount of change in the file's contents after the shadow copy is created. In addition, excluding files from shadow copies may slow down shadow copy creation." & _
                                    vbCrLf & _
                                    "For these reasons, a file should be excluded from shadow copies only if it is large, undergoes significant change between one shadow copy and the next, and does not need to be backed up." & _
                                    vbCrLf & _
                                    "You should only exclude files that belong to your application." & _
                                    vbCrLf & _
                                    "The files are specified by fully qualified paths, which can contain the * wildcard." & _
                                    vbCrLf & _
                                    "In all cases, the entry is ignored if there are no files that match the path string." & _
                                    vbCrLf & _
                                    "After a file is added to the appropriate registry key value, it is deleted from the shadow copy during creation by the shadow copy optimization writer on a best-effort basis." & _
                                    vbCrLf & _
                                    "If a fully qualified path cannot be specified, then a path can also be implied by using the $UserProfile$ or $AllVolumes$ variable. For example:" & vbCrLf & vbCrLf & _
                                    "$UserProfile$\Directory\Subdirectory\FileName.*" & vbCrLf & _
                                    "$AllVolumes$\TemporaryFiles\*.* " & vbCrLf & vbCrLf & _
                                    "To make the path recursive, append ' /s' to the end. For example:" & vbCrLf & _
                                    "$UserProfile$\Directory\Subdirectory\FileName.* /s" & vbCrLf & _
                                    "$AllVolumes$\TemporaryFiles\*.* /s " & vbCrLf & _
                                    "The $UserProfile$ variable causes the path string to be applied to all user profiles on the computer. The user profiles are enumerated by examining the following registry key:" & vbCrLf & _
                                    "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows NT\CurrentVersion\ProfileList" & vbCrLf & _
                                    "The $AllVolumes$ variable causes the path string to be applied to all shadow copies on the computer. For example, suppose the path is '$AllVolumes$\TemporaryFiles\*.* /s', and the computer has three volumes: C:, D:, and E:. If C: and E: contain the path '\TemporaryFiles\', and volume D: contains only the path D:\Data\, the directory tree C:\TemporaryFiles\ is deleted from shadow copies of C:, and the directory tree E:\TemporaryFiles\ is deleted from shadow copies of E:."
        ' Without this, the whole description would appear highlighted when the form opens.
        Me.DescriptionTextBox.Select(0, 0)  ' disable the autoselection of text
        Me.MainListView.Columns.Add("Items to Exclude from VSS backup", Me.MainListView.Width - 30)
        Dim FilesNotToSnapshot = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\BackupRestore\FilesNotToSnapshot", True)
        Dim value As String = Nothing
        ' Each value name under the key becomes both the key and the header of a group, so the
        ' group can later be found through Groups(name).
        For Each value In FilesNotToSnapshot.GetValueNames
            Me.MainListView.Groups.Add(value, value)
            Dim values As Array = Nothing
            ' The values array is passed to Form1.read_multi_sz for this value and is then
            ' enumerated as the value's strings.
            Form1.read_multi_sz(values, RegistryHive.LocalMachine, "System\CurrentControlSet\Control\BackupRestore\FilesNotToSnapshot", value)
            For Each item As Object In values
                Dim List_View_Item As New ListViewItem
                List_View_Item.Text = item
                List_View_Item.Group = Me.MainListView.Groups(value)
                ' The name matches the text so the item can later be looked up by key, as
                ' AddButton_Click does with Items(text).
                List_View_Item.Name = List_View_Item.Text
                Me.MainListView.Items.Add(List_View_Item)
            Next
        Next
        ' The key was opened writable even though this handler only reads from it.
        FilesNotToSnapshot.Close()
    End Sub

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        If Me.MainListView.SelectedItems.Count = 0 Then Exit Sub
        ' Wrapping both sides in CRLF forces a whole-name match, so only full group names count as
        ' already recorded. For example, with to_be_changed = "Temp" & vbCrLf and a group named
        ' "Te", the text vbCrLf & "Te" & vbCrLf is not found and "Te" is appended.
        If (vbCrLf & to_be_changed).Contains(vbCrLf & Me.MainListView.SelectedItems(0).Group.Name & vbCrLf) = False Then
            to_be_changed &= Me.MainListView.SelectedItems(0).Group.Name & vbCrLf
        End If
        Dim List_View_Item As New ListViewItem
        List_View_Item.Name = InputBox("Please enter the exclusion file. The item will be assigned to the Group currently selected in the list.  Read the instructions above the list for instructions.", "Add New Exclusion")
        ' A cancelled or empty input box returns "", so no item is added. The group stays
        ' recorded, which only causes its current items to be rewritten on Apply.
        If List_View_Item.Name = "" Then Exit Sub
        List_View_Item.Text = List_View_Item.Name
        List_View_Item.Group = Me.MainListView.SelectedItems(0).Group
        Me.MainListView.Items.Add(List_View_Item)
        ' A group created by GroupButton_Click holds a placeholder keyed "Click". Once a real item
        ' exists, the placeholder is removed and the new item is selected, so SelectedItems(0)
        ' still points into this group for the next Add.
        If Me.MainListView.Groups(Me.MainListView.SelectedItems(0).Group.Name).Items.ContainsKey("Click") = True Then
            Me.MainListView.Groups(Me.MainListView.SelectedItems(0).Group.Name).Items("Click").Remove()
            Me.MainListView.Items(List_View_Item.Text).Selected = True
        End If
    End Sub

    Private Sub GroupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupButton.Click
        Dim new_group As New ListViewGroup
        Dim group_name As String = InputBox("Please enter the name for the New Group:", "")
        new_group.Header = group_name
        new_group.Name = group_name
        Me.MainListView.Groups.Add(new_group)
        Dim List_View_Item As New ListViewItem
        List_View_Item.Group = new_group
        ' The fixed key "Click" is what AddButton_Click looks for to remove this placeholder.
        List_View_Item.Name = "Click"
        List_View_Item.Text = "Click here and then on 'Add Exclusion...' to add items in this group. Groups without any items will not be saved."
        Me.MainListView.Items.Add(List_View_Item)
    End Sub

    Private Sub DelGroupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelGroupButton.Click
        If Me.MainListView.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox("Attention: This will delete every exclusion in this group. Is this ok?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Exclamation, "Group Deletion Confirmation") = MsgBoxResult.Ok Then
            ' The group is recorded before its items are removed, because removing them clears the
            ' selection that gives the group name.
            group_to_be_deleted &= Me.MainListView.SelectedItems(0).Group.Name & vbCrLf
            Dim selected_group = Me.MainListView.SelectedItems(0).Group
            ' The loop runs backwards because each removal shrinks the group's Items. Index
            ' converts the group-relative item into its position in MainListView.Items.
            For item_index As Integer = selected_group.Items.Count - 1 To 0 Step -1
                Me.MainListView.Items.RemoveAt(Me.MainListView.Groups(selected_group.Name).Items(item_index).Index)
            Next
            Me.MainListView.Groups.Remove(Me.MainListView.Groups(selected_group.Name))
        End If
    End Sub

    Private Sub DeItemButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeItemButton.Click
        If Me.MainListView.SelectedItems.Count = 0 Then Exit Sub
        ' The group is recorded so Apply either rewrites it without this item or, if it is now
        ' empty, deletes its registry value.
        to_be_changed &= Me.MainListView.SelectedItems(0).Group.Name & vbCrLf
        Me.MainListView.SelectedItems(0).Remove()

    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        ' Pending changes are not written when the form closes; only Apply writes them.
        Me.Close()
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        If to_be_changed.Length > 0 Then
            ' Splitting on CR and LF separately leaves empty strings between them, and
            ' RemoveEmptyEntries drops those.
            Dim to_be_changed_final_array() As String = to_be_changed.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
            For Each group_to_be_changed As String In to_be_changed_final_array
                ' A group that is gone from the list or has no items is moved into the deletion
                ' list, so emptying a group removes its registry value.
                If Me.MainListView.Groups(group_to_be_changed) IsNot Nothing AndAlso Me.MainListView.Groups(group_to_be_changed).Items.Count > 0 Then
                    Dim FilesNotToSnapshot = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\BackupRestore\FilesNotToSnapshot", True)
                    ' A VB array bound is an upper index, so this array has Count + 1 slots. For
                    ' example, 3 items give slots 0 to 3, and only 0 to 2 are filled.
                    Dim values_array(Me.MainListView.Groups(group_to_be_changed).Items.Count) As String
                    For item_index As Integer = 0 To Me.MainListView.Groups(group_to_be_changed).Items.Count - 1
                        values_array(item_index) = Me.MainListView.Groups(group_to_be_changed).Items.Item(item_index).Text
                    Next
                    ' This drops the unused last slot, so the example above ends with exactly 3
                    ' strings.
                    Array.Resize(values_array, values_array.Length - 1)
                    ' SetValue overwrites the whole REG_MULTI_SZ value named after the group, or
                    ' creates it if it does not exist.
                    FilesNotToSnapshot.SetValue(group_to_be_changed, values_array, RegistryValueKind.MultiString)
                    FilesNotToSnapshot.Close()
                Else
                    group_to_be_deleted &= group_to_be_changed & vbCrLf
                End If
            Next
        End If
        ' Deletions run after the rewrites, so groups queued in the loop above are deleted here as
        ' well.
        If group_to_be_deleted.Length > 0 Then
            Dim FilesNotToSnapshot = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\BackupRestore\FilesNotToSnapshot", True)
            Dim group_to_be_deleted_array() As String = group_to_be_deleted.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
            For Each Group As String In group_to_be_deleted_array
                ' Passing False means a missing value does not throw, such as a group that was
                ' created and then deleted without ever being saved.
                FilesNotToSnapshot.DeleteValue(Group, False)
            Next
            FilesNotToSnapshot.Close()
        End If
    End Sub
End Class
