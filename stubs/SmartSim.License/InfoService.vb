' Stand-in for the maker's SmartSim.License library, which is not to be had here.
' Only the member GasCalc calls: the device id that the licence dialog writes into license.req,
' derived from this machine's id (machine-id on Linux, the machine name elsewhere).
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace SmartSim.License
    Public NotInheritable Class InfoService
        Private Sub New()
        End Sub

        Public Shared Function GetCurrentWindowsDeviceId() As Guid
            Dim machineId As String = Environment.MachineName
            For Each file As String In New String() {"/etc/machine-id", "/var/lib/dbus/machine-id"}
                If IO.File.Exists(file) Then
                    machineId = IO.File.ReadAllText(file).Trim()
                    Exit For
                End If
            Next
            Using md5 As MD5 = MD5.Create()
                Return New Guid(md5.ComputeHash(Encoding.UTF8.GetBytes(machineId)))
            End Using
        End Function
    End Class
End Namespace
