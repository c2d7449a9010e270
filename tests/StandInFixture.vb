Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports HarmonyLib
Imports WindowsStandIn

''' <summary>
''' The Windows stand-in for the tests: a fresh stand-in Windows (stubs/test points WP_WINDOWS at a
''' new temp folder), the stand-in's patches in this domain, the web stand-in, a UI thread, and
''' MsgBox and InputBox answered from a queue.
''' </summary>
Public Class StandInFixture
    Public Shared ReadOnly Messages As New List(Of String)
    Public Shared ReadOnly Answers As New Queue(Of Object)
    Public Shared ReadOnly Folder As String = Path.GetDirectoryName(GetType(WindowsPolisher.Form1).Assembly.Location)
    Public Shared ReadOnly Port As Integer = CInt(Environment.GetEnvironmentVariable("WP_WEB_PORT"))
    Public Shared ReadOnly Web As String = Path.Combine(Folder, "web")
    Private Shared ui As Control

    Public Sub New()
        If Not Path.GetTempPath().StartsWith(Environment.GetEnvironmentVariable("WP_WINDOWS")) Then Throw New InvalidOperationException("Run the tests through stubs/test.")
        Assert.Equal(Folder, WindowsPolisher.My.Application.Info.DirectoryPath)
        StandIn.Layout()
        StandIn.Install()
        Dim h As New Harmony("tests")
        h.Patch(GetType(Interaction).GetMethod("MsgBox"), prefix:=New HarmonyMethod(GetType(StandInFixture), NameOf(MsgBoxPrefix)))
        h.Patch(GetType(Interaction).GetMethod("InputBox"), prefix:=New HarmonyMethod(GetType(StandInFixture), NameOf(InputBoxPrefix)))
        My.Computer.FileSystem.CopyDirectory(Path.Combine(Folder, "..", "..", "..", "..", "..", "stubs", "web"), Web, True)
        WebStandIn.Start(Web, Port)
        Dim ready As New ManualResetEvent(False)
        Dim thread As New Thread(Sub()
                                     ui = New Control()
                                     ui.CreateControl()
                                     ready.Set()
                                     Application.Run()
                                 End Sub) With {.IsBackground = True}
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        ready.WaitOne()
    End Sub

    Private Shared Function MsgBoxPrefix(ByVal __0 As Object, ByVal __1 As MsgBoxStyle, ByRef __result As MsgBoxResult) As Boolean
        SyncLock Messages
            Messages.Add(CStr(__0))
            If Answers.Count > 0 Then
                __result = CType(Answers.Dequeue(), MsgBoxResult)
            Else
                __result = If((__1 And MsgBoxStyle.YesNo) = MsgBoxStyle.YesNo, MsgBoxResult.No, MsgBoxResult.Ok)
            End If
        End SyncLock
        Return False
    End Function

    Private Shared Function InputBoxPrefix(ByVal __0 As String, ByVal __2 As String, ByRef __result As String) As Boolean
        SyncLock Messages
            Messages.Add(__0 & " [" & __2 & "]")
            __result = If(Answers.Count > 0, CStr(Answers.Dequeue()), "")
        End SyncLock
        Return False
    End Function

    ''' <summary>Runs the action on the UI thread and returns once it has run.</summary>
    Public Shared Sub OnUi(ByVal action As Action)
        ui.Invoke(action)
    End Sub

    ''' <summary>Runs the action on the UI thread without waiting (for modal dialogs).</summary>
    Public Shared Sub PostUi(ByVal action As Action)
        ui.BeginInvoke(action)
    End Sub

    ''' <summary>Waits up to 20 seconds for the condition; fails the test when it never holds.</summary>
    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal what As String)
        Dim until As Date = Date.Now.AddSeconds(20)
        Do Until condition()
            If Date.Now > until Then Throw New TimeoutException(what & vbCrLf & String.Join(vbCrLf, Said()))
            Thread.Sleep(50)
        Loop
    End Sub

    Public Shared Function Said() As String()
        SyncLock Messages
            Return Messages.ToArray()
        End SyncLock
    End Function

    Public Shared Sub Answer(ParamArray answers() As Object)
        SyncLock Messages
            Messages.Clear()
            StandInFixture.Answers.Clear()
            For Each a As Object In answers
                StandInFixture.Answers.Enqueue(a)
            Next
        End SyncLock
    End Sub

    Public Shared Sub Logged(ByVal text As String)
        WaitFor(Function() Log().Replace("\", "/").Contains(text), "the log to show " & text & vbCrLf & Log())
    End Sub

    Public Shared Function Log() As String
        Dim file As String = Environment.GetEnvironmentVariable("WP_LOG")
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

    ''' <summary>Starts Form1 as a new installation does: no trial file yet, FirstRun set.</summary>
    Public Shared Function StartFresh(ParamArray answers() As Object) As WindowsPolisher.Form1
        IO.File.Delete(TrialFile)
        WindowsPolisher.My.Settings.FirstRun = True
        Return Start(answers)
    End Function

    ''' <summary>Starts Form1 fresh on that tab, with the log and the answers cleared.</summary>
    Public Shared Function StartOn(ByVal page As Func(Of WindowsPolisher.Form1, TabPage)) As WindowsPolisher.Form1
        Dim form = StartFresh()
        OnUi(Sub() form.TabControl1.SelectedTab = page(form))
        Enter(page(form))
        File.WriteAllText(Environment.GetEnvironmentVariable("WP_LOG"), "")
        Answer()
        Return form
    End Function

    Public Shared Function Start(ParamArray answers() As Object) As WindowsPolisher.Form1
        Dim form As WindowsPolisher.Form1 = Nothing
        Answer(answers)
        OnUi(Sub()
                 form = New WindowsPolisher.Form1()
                 form.Show()
             End Sub)
        Return form
    End Function

    Public Shared ReadOnly Property TrialFile As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\chicago.001"
        End Get
    End Property

    ''' <summary>Clicks the control as a user does (a check box toggles, then Click is raised).</summary>
    Public Shared Sub Click(ByVal target As Object)
        OnUi(Sub() target.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty}))
    End Sub

    ''' <summary>Raises Enter as moving into the control does.</summary>
    Public Shared Sub Enter(ByVal target As Control)
        OnUi(Sub() target.GetType().GetMethod("OnEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty}))
    End Sub

    ''' <summary>Sets the Windows version the program sees, as WP_WINDOWS_VERSION does at start.</summary>
    Public Shared Sub Windows(ByVal version As String)
        GetType(Environment).GetField("os", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, New OperatingSystem(PlatformID.Unix, New Version(version)))
    End Sub

    ''' <summary>Waits for the open form of that type (a modal dialog) and returns it.</summary>
    Public Shared Function OpenForm(Of T As Form)(Optional ByVal which As Func(Of T, Boolean) = Nothing) As T
        Dim found As T = Nothing
        WaitFor(Function()
                    OnUi(Sub() found = Application.OpenForms.OfType(Of T)().FirstOrDefault(If(which, Function(f) True)))
                    Return found IsNot Nothing
                End Function, "the " & GetType(T).Name & " dialog")
        Return found
    End Function

    Public Shared Function HKLM(ByVal key As String) As Microsoft.Win32.RegistryKey
        Return Microsoft.Win32.Registry.LocalMachine.OpenSubKey(key, True)
    End Function

    ''' <summary>Raises the form's handler of an event that a user's choice raises (Scroll, SelectionChangeCommitted).</summary>
    Public Shared Sub Raise(ByVal form As Form, ByVal handler As String, ByVal sender As Control)
        OnUi(Sub() form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {sender, EventArgs.Empty}))
    End Sub

    Public Shared Sub ClickLink(ByVal link As LinkLabel)
        OnUi(Sub() link.GetType().GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))}))
    End Sub

    Public Shared Sub Close(ByVal form As Form)
        OnUi(Sub() form.Close())
    End Sub
End Class

<CollectionDefinition("Windows")>
Public Class WindowsCollection
    Implements ICollectionFixture(Of StandInFixture)
End Class
