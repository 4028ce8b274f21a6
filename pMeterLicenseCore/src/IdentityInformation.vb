Imports System.Xml.Serialization

Public Class IdentityInformation
    <XmlAttribute()>
    Public Property MachineName() As String
    <XmlAttribute()>
    Public Property UserName() As String
    <XmlAttribute()>
    Public Property DomainName() As String

    ''' <summary>
    ''' Set alongside each value. When False, XmlSerializer leaves out that attribute and Match
    ''' skips it.
    ''' </summary>
    <XmlIgnore()>
    Public Property MachineNameSpecified() As Boolean
    <XmlIgnore()>
    Public Property UserNameSpecified() As Boolean
    <XmlIgnore()>
    Public Property DomainNameSpecified() As Boolean

    ''' <summary>
    ''' Returns False when other is missing. Otherwise every specified field must match ignoring
    ''' case and unspecified ones are skipped, so an empty instance matches any identity.
    ''' </summary>
    Public Function Match(other As IdentityInformation) As Boolean
        If other Is Nothing Then Return False
        If MachineNameSpecified AndAlso Not String.Equals(MachineName, other.MachineName, StringComparison.OrdinalIgnoreCase) Then Return False
        If UserNameSpecified AndAlso Not String.Equals(UserName, other.UserName, StringComparison.OrdinalIgnoreCase) Then Return False
        If DomainNameSpecified AndAlso Not String.Equals(DomainName, other.DomainName, StringComparison.OrdinalIgnoreCase) Then Return False

        Return True
    End Function
End Class
