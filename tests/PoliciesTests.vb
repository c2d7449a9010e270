Imports WindowsPolisher.Tests.StandInFixture

''' <summary>
''' Checks the Policies tab against values under HKLM Policies\System and Policies\Explorer. The
''' boxes show the values read at start, clicks write them back, and a box's Tag names its value.
''' The UAC group is enabled only on a Vista build.
''' </summary>
<Collection("Windows")>
Public Class PoliciesTests
    Private Const System As String = "Software\Microsoft\Windows\CurrentVersion\Policies\System"
    Private Const Explorer As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer"

    <Fact>
    Public Sub TheTabShowsTheRegistryAndTheUacGroupNeedsVista()
        ' These values are set before the start so the form reads them: 1 ticks its box, EnableLUA
        ' 0 leaves UAC clear and ConfirmFileDelete 0 selects the off radio.
        HKLM(System).SetValue("verbosestatus", 1)
        HKLM(System).SetValue("EnableLUA", 0)
        HKLM(Explorer).SetValue("NoActiveDesktop", 1)
        HKLM(Explorer).SetValue("ConfirmFileDelete", 0)
        Dim form = StartFresh()
        Assert.True(form.RegMiscLogonInfoBox.Checked)
        Assert.False(form.RegSecUACBox.Checked)
        Assert.True(form.RegExpActDeskBox.Checked)
        Assert.True(form.ExpDelOFFRadio.Checked)
        Assert.True(form.RegSecurityUACGroup.Enabled)
        Close(form)
        ' Under an XP build the UAC group is disabled; Finally restores 6.0.6002 even if the start
        ' fails.
        Windows("5.1.2600")
        Try
            form = Start()
        Finally
            Windows("6.0.6002")
        End Try
        Assert.False(form.RegSecurityUACGroup.Enabled)
        Close(form)
        ' Puts the values back for later tests.
        HKLM(System).DeleteValue("verbosestatus")
        HKLM(System).SetValue("EnableLUA", 1)
        HKLM(Explorer).DeleteValue("NoActiveDesktop")
    End Sub

    <Fact>
    Public Sub ABoxOfEachGroupFlipsItsValue()
        Dim form = StartFresh()
        For Each box In {form.RegLogShutwoLogBox, form.RegSecInstallerBox, form.RegExpRemADOptBox}
            Dim key = If(box Is form.RegExpRemADOptBox, Explorer, System)
            Click(box)
            ' CStr lets a value stored as a number or a string match the expected text; two clicks
            ' check both directions.
            Assert.Equal(If(box.Checked, "1", "0"), CStr(HKLM(key).GetValue(box.Tag)))
            Click(box)
            Assert.Equal(If(box.Checked, "1", "0"), CStr(HKLM(key).GetValue(box.Tag)))
        Next
        Close(form)
    End Sub

    <Fact>
    Public Sub TheUacAdminPromptHasThreeStates()
        Dim form = StartFresh()
        ' Each CheckState number goes straight into ConsentPromptBehaviorAdmin: Unchecked 0,
        ' Checked 1, Indeterminate 2.
        For Each state In {CheckState.Checked, CheckState.Indeterminate, CheckState.Unchecked}
            OnUi(Sub() form.RegSecUACAdminBox.CheckState = state)
            ' Setting CheckState in code raises no Click, so the handler is raised by hand.
            Raise(form, "RegSecUACAdminBox_Click", form.RegSecUACAdminBox)
            Assert.Equal(CInt(state), CInt(HKLM(System).GetValue("ConsentPromptBehaviorAdmin")))
        Next
        Close(form)
    End Sub

    <Fact>
    Public Sub TheLegalNoticeShowsTheCurrentValueAndWritesTheAnswer()
        HKLM(System).SetValue("legalnoticetext", "Old text")
        Dim form = StartFresh()
        Answer("Authorised users only")
        OnUi(Sub() form.RegSecLegalNoticeCapButton.PerformClick())
        Answer("New text")
        OnUi(Sub() form.RegSecLegalNoticeTxtButton.PerformClick())
        ' The notice prompt shows the current value in brackets; Answer before each click leaves
        ' only the later prompt in Said.
        Assert.Equal("Please enter the text of the notice: [Old text]", Said()(0))
        Assert.Equal("Authorised users only", HKLM(System).GetValue("legalnoticecaption"))
        Assert.Equal("New text", HKLM(System).GetValue("legalnoticetext"))
        Close(form)
    End Sub

    <Fact>
    Public Sub TheFileDeleteConfirmationRadios()
        Dim form = StartFresh()
        Click(form.ExpDelONRadio)
        Assert.Equal("1", CStr(HKLM(Explorer).GetValue("ConfirmFileDelete")))
        Click(form.ExpDelOFFRadio)
        Assert.Equal("0", CStr(HKLM(Explorer).GetValue("ConfirmFileDelete")))
        Click(form.ExpDelDisabledRadio)
        ' The disabled radio deletes the value instead of writing one.
        Assert.Null(HKLM(Explorer).GetValue("ConfirmFileDelete"))
        Close(form)
    End Sub
End Class
