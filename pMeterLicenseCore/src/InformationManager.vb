Imports System.IO
Imports System.Net.NetworkInformation

''' <summary>
''' Reads the identity, network adapters, drives, operating system and processor of this machine
''' for a licence request. Every value it fills is marked Specified; what can't be read is left out.
''' </summary>
Public NotInheritable Class InformationManager
    ''' <summary>
    ''' Private so that no instance can be created. All members are shared.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function GetIdentityInformation() As IdentityInformation
        Dim identity As New IdentityInformation()
        ' One Try covers all three reads. If reading the domain name throws, the machine name and
        ' user name stay set and specified.
        Try
            identity.MachineName = Environment.MachineName
            identity.MachineNameSpecified = True
            identity.UserName = Environment.UserName
            identity.UserNameSpecified = True
            identity.DomainName = Environment.UserDomainName
            identity.DomainNameSpecified = True
        Catch ex As Exception
        End Try
        Return identity
    End Function

    Public Shared Function GetNetworkInformations() As List(Of NetworkInformation)
        Dim networks As New List(Of NetworkInformation)
        ' A failure while enumerating returns the adapters collected so far instead of throwing.
        Try
            For Each adapter As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                ' Loopback adapters are skipped, as are adapters whose physical address converts
                ' to an empty string.
                If adapter.NetworkInterfaceType = NetworkInterfaceType.Loopback Then Continue For
                Dim mac As String = adapter.GetPhysicalAddress().ToString()
                If String.IsNullOrEmpty(mac) Then Continue For
                networks.Add(New NetworkInformation() With {.Name = adapter.Name, .NameSpecified = True, .MacAddress = mac, .MacAddressSpecified = True})
            Next
        Catch ex As Exception
        End Try
        Return networks
    End Function

    Public Shared Function GetDriveInformations() As List(Of DriveInformation)
        Dim drives As New List(Of DriveInformation)
        Try
            For Each drive As DriveInfo In DriveInfo.GetDrives()
                ' Only fixed drives that are ready are listed. The name is always recorded and
                ' specified.
                If drive.DriveType <> DriveType.Fixed OrElse Not drive.IsReady Then Continue For
                Dim info As New DriveInformation() With {.Name = drive.Name, .NameSpecified = True}
                ' Values are set in order. If reading DriveFormat throws, the label stays
                ' specified while format and size do not, and the drive is still added.
                Try
                    info.VolumeLabel = drive.VolumeLabel
                    info.VolumeLabelSpecified = True
                    info.DriveFormat = drive.DriveFormat
                    info.DriveFormatSpecified = True
                    info.TotalSize = drive.TotalSize
                    info.TotalSizeSpecified = True
                Catch ex As Exception
                End Try
                drives.Add(info)
            Next
        Catch ex As Exception
        End Try
        Return drives
    End Function

    Public Shared Function GetSystemInformation() As SystemInformation
        Dim system As New SystemInformation()
        Try
            Dim os As OperatingSystem = Environment.OSVersion
            With system.Windows
                .MajorVersion = os.Version.Major
                .MajorVersionSpecified = True
                .MinorVersion = os.Version.Minor
                .MinorVersionSpecified = True
                .BuildNumber = os.Version.Build
                .BuildNumberSpecified = True
                ' The PlatformID enum is stored as its integer value.
                .PlatformId = CInt(os.Platform)
                .PlatformIdSpecified = True
                .ServicePack = os.ServicePack
                .ServicePackSpecified = True
            End With
            With system.Processor
                ' 9 when the operating system is 64-bit, otherwise 0. It depends on the OS, not on
                ' whether this process runs as 64-bit.
                .Architecture = If(Environment.Is64BitOperatingSystem, 9, 0)
                .ArchitectureSpecified = True
                ' The logical processor count as Environment reports it.
                .Count = Environment.ProcessorCount
                .CountSpecified = True
            End With
        Catch ex As Exception
        End Try
        ' After a failure, the values set before it stay specified and the rest are left out.
        Return system
    End Function
End Class
