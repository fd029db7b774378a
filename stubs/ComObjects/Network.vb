' Stand-in for the Windows shell's network object (ProgId WScript.Network), a host program that can't
' be had here. It keeps the drive mappings it is asked for while the program runs and answers with
' the COM errors Windows gives: a letter already mapped, a share that does not exist (only shares on
' this machine, \\127.0.0.1\name or \\localhost\name, exist here), a letter that is not mapped.
Imports System.Runtime.InteropServices

<ProgId("WScript.Network")>
Public Class Network
    Public Shared ReadOnly Drives As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub MapNetworkDrive(ByVal LocalName As String, ByVal RemoteName As String, Optional ByVal UpdateProfile As Object = Nothing,
                               Optional ByVal UserName As Object = Nothing, Optional ByVal Password As Object = Nothing)
        SyncLock Drives
            If Drives.ContainsKey(LocalName) Then Throw New COMException("The local device name is already in use.", -2147024811)
            Dim parts = RemoteName.TrimStart("\"c).Split("\"c)
            If parts.Length < 2 OrElse parts(1).Length = 0 OrElse Not {"127.0.0.1", "localhost"}.Contains(parts(0).ToLowerInvariant) Then
                Throw New COMException("The network name cannot be found.", -2147023570)
            End If
            Drives(LocalName) = RemoteName
        End SyncLock
    End Sub

    Public Sub RemoveNetworkDrive(ByVal Name As String, Optional ByVal Force As Object = Nothing, Optional ByVal UpdateProfile As Object = Nothing)
        SyncLock Drives
            If Not Drives.Remove(Name) Then Throw New COMException("This network connection does not exist.", -2147022646)
        End SyncLock
    End Sub
End Class
