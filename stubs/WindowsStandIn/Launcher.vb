' Stand-in for Windows itself: starts the program in a child AppDomain whose ApplicationBase is the
' program's folder, with the stand-in's patches installed there (see StandIn.vb), on the stand-in
' Windows laid out by StandIn.Layout. "WindowsStandIn.exe web <folder> <port>" runs the web stand-in.
Imports System.IO

Public Module Launcher
    <STAThread()>
    Public Sub Main(ByVal args As String())
        If args.Length = 3 AndAlso args(0) = "web" Then
            WebStandIn.Start(args(1), CInt(args(2))).Join()
            Return
        End If
        StandIn.Layout()
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim setup As New AppDomainSetup With {.ApplicationBase = folder, .ConfigurationFile = Path.Combine(folder, "WindowsPolisher.exe.config")}
        Dim domain As AppDomain = AppDomain.CreateDomain("WindowsPolisher", Nothing, setup)
        domain.DoCallBack(AddressOf StandIn.Install)
        domain.ExecuteAssembly(Path.Combine(folder, "WindowsPolisher.exe"))
    End Sub
End Module
