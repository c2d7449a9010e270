' Stand-in for the WMI objects that the program gets with GetObject("winmgmts:..."), which needs COM:
' root\default:SystemRestore (CreateRestorePoint), root\default (InstancesOf("systemrestore")) and
' root\default:StdRegProv (Get/SetMultiStringValue on the registry). Restore points are kept in
' $SystemRoot/System32/restorepoints.txt, a line each: sequence number, description, time.
Imports System.IO
Imports Microsoft.Win32

Public Class Wmi
    Private Shared ReadOnly Property Store As String
        Get
            Return Path.Combine(Environment.GetEnvironmentVariable("SystemRoot"), "System32", "restorepoints.txt")
        End Get
    End Property

    ''' <summary>Harmony prefix on Interaction.GetObject: answers the winmgmts: monikers.</summary>
    Public Shared Function GetObjectPrefix(ByVal __0 As String, ByRef __result As Object) As Boolean
        If __0 Is Nothing OrElse Not __0.StartsWith("winmgmts:") Then Return True
        __result = New Wmi()
        Return False
    End Function

    Public Function CreateRestorePoint(ByVal description As String, ByVal restorePointType As Integer, ByVal eventType As Integer) As Integer
        Dim points As List(Of RestorePoint) = InstancesOf("systemrestore")
        Dim number As Integer = If(points.Count = 0, 1, points(points.Count - 1).SequenceNumber + 1)
        File.AppendAllText(Store, number & vbTab & description & vbTab & Date.Now.ToString("s") & vbLf)
        Return 0
    End Function

    Public Function InstancesOf(ByVal className As String) As List(Of RestorePoint)
        Dim points As New List(Of RestorePoint)
        If File.Exists(Store) Then
            For Each line As String In File.ReadAllLines(Store)
                points.Add(New RestorePoint With {.SequenceNumber = CInt(line.Split(vbTab(0))(0)), .Description = line.Split(vbTab(0))(1)})
            Next
        End If
        Return points
    End Function

    Private Shared Function Hive(ByVal hDefKey As Integer) As RegistryKey
        Return If(hDefKey = &H80000001, Registry.CurrentUser, Registry.LocalMachine)
    End Function

    ''' <summary>Returns 0, or 2 (not found) when the key or value is missing.</summary>
    Public Function GetMultiStringValue(ByVal hDefKey As Integer, ByVal subKeyName As String, ByVal valueName As String, ByRef values As Object) As Integer
        Dim key As RegistryKey = Hive(hDefKey).OpenSubKey(subKeyName)
        If key Is Nothing OrElse key.GetValue(valueName) Is Nothing Then Return 2
        values = key.GetValue(valueName)
        Return 0
    End Function

    Public Function SetMultiStringValue(ByVal hDefKey As Integer, ByVal subKeyName As String, ByVal valueName As String, ByVal values As Object) As Integer
        Dim key As RegistryKey = Hive(hDefKey).OpenSubKey(subKeyName, True)
        If key Is Nothing Then Return 2
        key.SetValue(valueName, CType(values, String()), RegistryValueKind.MultiString)
        Return 0
    End Function
End Class

Public Class RestorePoint
    Public Property SequenceNumber As Integer
    Public Property Description As String
End Class
