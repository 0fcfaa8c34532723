' Stand-in for Windows Script Host's WScript.Network: only the members RenleLor uses. Here a share is a folder that is
' reached by its own path, so no drive letter is joined to it.
Namespace Global.WScript

    ' Found by CreateObject("WScript.Network").
    <Runtime.InteropServices.ProgId("WScript.Network")>
    Public Class Network
        ' Fails as Windows does when the share cannot be reached.
        Public Sub MapNetworkDrive(ByVal LocalName As String, ByVal RemoteName As String)
            If Not IO.Directory.Exists(RemoteName) Then Throw New IO.DirectoryNotFoundException("The network name cannot be found: " & RemoteName)
        End Sub

        Public Sub RemoveNetworkDrive(ByVal Name As String, ByVal Force As Boolean)
        End Sub
    End Class

End Namespace
