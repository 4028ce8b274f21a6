Imports System.Xml.Serialization

''' <summary>
''' Holds a network adapter's name and MAC address as XML attributes; Match compares only the fields
''' whose Specified flag is set, so an unset field matches anything.
''' </summary>
Public Class NetworkInformation
    <XmlAttribute()>
    Public Property Name() As String
    <XmlAttribute()>
    Public Property MacAddress() As String

    ''' <summary>
    ''' XmlSerializer's naming pattern ties these flags to Name and MacAddress: it sets them on
    ''' reading the attribute and writes only flagged attributes.
    ''' </summary>
    <XmlIgnore()>
    Public Property NameSpecified() As Boolean
    <XmlIgnore()>
    Public Property MacAddressSpecified() As Boolean

    Public Function Match(other As NetworkInformation) As Boolean
        If NameSpecified AndAlso Not String.Equals(Name, other.Name) Then Return False
        ' MAC addresses compare ignoring case, so "AA-BB" matches "aa-bb"; names compare exactly.
        If MacAddressSpecified AndAlso Not String.Equals(MacAddress, other.MacAddress, StringComparison.OrdinalIgnoreCase) Then Return False

        Return True
    End Function
End Class
