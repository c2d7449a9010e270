Imports System.IO
Imports WindowsPolisher.Tests.StandInFixture

''' <summary>
''' Every class in the "Windows" collection shares one StandInFixture, and xUnit runs them one at a
''' time, so the registry, files and settings they change carry over between tests.
''' </summary>
<Collection("Windows")>
Public Class RestorePointTests
    ''' <summary>
    ''' Each line of this file is one restore point: an id, a tab, then further text.
    ''' </summary>
    Private Shared ReadOnly Store As String = Path.Combine(Environment.GetEnvironmentVariable("SystemRoot"), "System32", "restorepoints.txt")
    Private Const Snapshot As String = "System\CurrentControlSet\Control\BackupRestore\FilesNotToSnapshot"

    Private Shared Function Points() As String()
        ' Keeps only the field before the first tab of each line, so "3\ta" gives "3". A missing
        ' file gives an empty array.
        Return If(File.Exists(Store), File.ReadAllLines(Store).Select(Function(l) l.Split(CChar(vbTab))(0)).ToArray(), {})
    End Function

    <Fact>
    Public Sub CreateARestorePointFromTheMenuAndAtFirstRun()
        ' With the file gone, numbering starts again, which is why the two points below are "1"
        ' and "2".
        File.Delete(Store)
        ' The first two message boxes take Ok and Yes in that order. The wait below expects the
        ' Yes to lead to the first-run point.
        Dim form = StartFresh(MsgBoxResult.Ok, MsgBoxResult.Yes)
        WaitFor(Function() Said().Contains("System Restore Point created successfully."), "the first-run restore point")
        ' Clears both the messages and the answers, so the next wait cannot match the first-run
        ' success message that Said still holds.
        Answer()
        OnUi(Sub() form.CreateARestorePointToolStripMenuItem.PerformClick())
        WaitFor(Function() Said().Contains("System Restore Point created successfully."), "the restore point")
        Assert.Equal({"1", "2"}, Points())
        Close(form)
    End Sub

    <Fact>
    Public Sub AutoCreateMakesAPointAtEachStartWhileTicked()
        Dim form = StartFresh()
        OnUi(Sub() form.AutocreateARestorePointAtSStartToolStripMenuItem.PerformClick())
        Close(form)
        Assert.True(WindowsPolisher.My.Settings.AutoRestore)
        ' The store is not cleared here, so the count is taken relative to whatever earlier starts
        ' left.
        Dim before = Points().Length
        ' Start, unlike StartFresh, leaves FirstRun and the trial file as they are.
        form = Start()
        WaitFor(Function() Points().Length = before + 1, "the automatic restore point")
        Assert.True(form.AutocreateARestorePointAtSStartToolStripMenuItem.Checked)
        OnUi(Sub() form.AutocreateARestorePointAtSStartToolStripMenuItem.PerformClick())
        Close(form)
        ' An absence cannot be waited for, so the pause gives a start with the box unticked time
        ' to add a point before the count is checked.
        Close(Start())
        Threading.Thread.Sleep(1000)
        Assert.Equal(before + 1, Points().Length)
    End Sub

    <Fact>
    Public Sub DeleteRestorePointsKeepsTheLatestN()
        ' Ids 3, 4, 6 and 7, with a gap, so the trimming is checked on ids as they stand rather
        ' than on renumbered ones.
        File.WriteAllText(Store, "3" & vbTab & "a" & vbLf & "4" & vbTab & "b" & vbLf & "6" & vbTab & "c" & vbLf & "7" & vbTab & "d" & vbLf)
        Dim form = StartFresh()
        OnUi(Sub()
                 form.TabControl1.SelectedTab = form.OptimPage
                 form.BackupNumericUpDown.Value = 4
                 form.BackupCleanButton.PerformClick()
             End Sub)
        ' Keeping 4 of 4 removes nothing.
        Assert.Equal({"3", "4", "6", "7"}, Points())
        OnUi(Sub()
                 form.BackupNumericUpDown.Value = 1
                 form.BackupCleanButton.PerformClick()
             End Sub)
        ' Keeping 1 leaves only the last line, which is also the highest id.
        Assert.Equal({"7"}, Points())
        Close(form)
    End Sub

    <Fact>
    Public Sub TheVssExclusionsDialogEditsTheRegistryOnApplyOnly()
        Dim form = StartFresh()
        OnUi(Sub() form.TabControl1.SelectedTab = form.OptimPage)
        ' The button opens a modal dialog, so Invoke would block until it closed; BeginInvoke
        ' returns, and OpenForm then finds the dialog.
        PostUi(Sub() form.VSSExcludeButton.PerformClick())
        Dim dialog = OpenForm(Of WindowsPolisher.Form_ActiveDesktop)()
        OnUi(Sub()
                 Dim list = dialog.MainListView
                 Assert.Equal("$UserProfile$\AppData\Local\Microsoft\Outlook\*.ost", list.Groups("OutlookOST").Items(0).Text)
                 list.Groups("OutlookOST").Items(0).Selected = True
                 Answer("C:\big.dat")
                 dialog.AddButton.PerformClick()
                 ' Without this deselect the OutlookOST item stays selected alongside the FVE item
                 ' when DeItemButton runs.
                 list.Items(0).Selected = False
                 list.Groups("FVE").Items(0).Selected = True
                 dialog.DeItemButton.PerformClick()
                 list.Groups("WUA").Items(0).Selected = True
                 Answer(MsgBoxResult.Ok)
                 dialog.DelGroupButton.PerformClick()
                 Answer("Outlook")
                 dialog.GroupButton.PerformClick()
                 list.Groups("Outlook").Items(0).Selected = True
                 ' With an empty answer the added item is keyed "Click". The next Add replaces it,
                 ' which the two assertions around it check.
                 Answer("")
                 dialog.AddButton.PerformClick()
                 Assert.True(list.Items.ContainsKey("Click"))
                 Answer("D:\*.bak")
                 dialog.AddButton.PerformClick()
                 Assert.False(list.Items.ContainsKey("Click"))
                 Assert.True(list.Items("D:\*.bak").Selected)
                 dialog.ApplyButton.PerformClick()
             End Sub)
        ' Each group is written as a multi-string value named after the group; removed groups
        ' leave no value.
        Assert.Equal({"$UserProfile$\AppData\Local\Microsoft\Outlook\*.ost", "C:\big.dat"}, HKLM(Snapshot).GetValue("OutlookOST"))
        Assert.Equal({"D:\*.bak"}, HKLM(Snapshot).GetValue("Outlook"))
        Assert.Null(HKLM(Snapshot).GetValue("WUA"))
        Assert.Null(HKLM(Snapshot).GetValue("FVE"))
        OnUi(Sub() dialog.CloseButton.PerformClick())
        PostUi(Sub() form.VSSExcludeButton.PerformClick())
        ' The predicate skips the closed instance in case it is still listed in OpenForms.
        dialog = OpenForm(Of WindowsPolisher.Form_ActiveDesktop)(Function(d) Not d Is dialog)
        OnUi(Sub()
                 dialog.MainListView.Groups("Outlook").Items(0).Selected = True
                 dialog.DeItemButton.PerformClick()
                 dialog.CloseButton.PerformClick()
             End Sub)
        ' Closing without Apply leaves the registry as the first dialog wrote it.
        Assert.Equal({"D:\*.bak"}, HKLM(Snapshot).GetValue("Outlook"))
        Close(form)
    End Sub
End Class
