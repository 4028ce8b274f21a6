Imports System.Xml.Serialization

''' <summary>
''' Holds the Windows version fields of a hardware request or key. Each attribute is paired with an
''' XmlIgnore Specified flag, which XmlSerializer sets when the attribute appears in the XML and
''' checks before writing it.
''' </summary>
Public Class WindowsInformation
    <XmlAttribute()>
    Public Property MajorVersion() As Integer
    <XmlAttribute()>
    Public Property MinorVersion() As Integer
    <XmlAttribute()>
    Public Property BuildNumber() As Integer
    <XmlAttribute()>
    Public Property PlatformId() As Integer
    ''' <summary>
    ''' Because this is a string, an absent attribute reads as Nothing rather than zero.
    ''' </summary>
    <XmlAttribute()>
    Public Property ServicePack() As String
    <XmlAttribute()>
    Public Property ServicePackMajor() As Integer
    <XmlAttribute()>
    Public Property ServicePackMinor() As Integer
    <XmlAttribute()>
    Public Property SuiteMask() As Integer
    <XmlAttribute()>
    Public Property ProductType() As Integer

    <XmlIgnore()>
    Public Property MajorVersionSpecified() As Boolean
    <XmlIgnore()>
    Public Property MinorVersionSpecified() As Boolean
    <XmlIgnore()>
    Public Property BuildNumberSpecified() As Boolean
    <XmlIgnore()>
    Public Property PlatformIdSpecified() As Boolean
    <XmlIgnore()>
    Public Property ServicePackSpecified() As Boolean
    <XmlIgnore()>
    Public Property ServicePackMajorSpecified() As Boolean
    <XmlIgnore()>
    Public Property ServicePackMinorSpecified() As Boolean
    <XmlIgnore()>
    Public Property SuiteMaskSpecified() As Boolean
    <XmlIgnore()>
    Public Property ProductTypeSpecified() As Boolean

    ''' <summary>
    ''' Called on the key's section with the local request as other. Each field counts only when
    ''' specified on this instance, so a key listing just MajorVersion and MinorVersion accepts
    ''' every build and service pack of that version. ServicePack uses ordinal, case-sensitive
    ''' string equality.
    ''' </summary>
    Public Function Match(other As WindowsInformation) As Boolean
        If MajorVersionSpecified AndAlso Not MajorVersion = other.MajorVersion Then Return False
        If MinorVersionSpecified AndAlso Not MinorVersion = other.MinorVersion Then Return False
        If BuildNumberSpecified AndAlso Not BuildNumber = other.BuildNumber Then Return False
        If PlatformIdSpecified AndAlso Not PlatformId = other.PlatformId Then Return False
        If ServicePackSpecified AndAlso Not String.Equals(ServicePack, other.ServicePack) Then Return False
        If ServicePackMajorSpecified AndAlso Not ServicePackMajor = other.ServicePackMajor Then Return False
        If ServicePackMinorSpecified AndAlso Not ServicePackMinor = other.ServicePackMinor Then Return False
        If SuiteMaskSpecified AndAlso Not SuiteMask = other.SuiteMask Then Return False
        If ProductTypeSpecified AndAlso Not ProductType = other.ProductType Then Return False

        Return True
    End Function
End Class
