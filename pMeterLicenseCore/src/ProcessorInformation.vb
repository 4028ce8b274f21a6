Imports System.Xml.Serialization

''' <summary>
''' Each XmlAttribute property has a matching Specified flag, which XmlSerializer sets when the
''' attribute is present on reading and checks before writing the attribute.
''' </summary>
Public Class ProcessorInformation
    <XmlAttribute()>
    Public Property Architecture() As Integer
    <XmlAttribute()>
    Public Property Level() As Integer
    <XmlAttribute()>
    Public Property Revision() As Integer
    <XmlAttribute()>
    Public Property Count() As Integer

    <XmlIgnore()>
    Public Property ArchitectureSpecified() As Boolean
    <XmlIgnore()>
    Public Property LevelSpecified() As Boolean
    <XmlIgnore()>
    Public Property RevisionSpecified() As Boolean
    <XmlIgnore()>
    Public Property CountSpecified() As Boolean

    ''' <summary>
    ''' Only fields specified on this instance are compared, so a key that omits an attribute
    ''' accepts any local value. The flags of other are not consulted.
    ''' </summary>
    Public Function Match(other As ProcessorInformation) As Boolean
        If ArchitectureSpecified AndAlso Not Architecture = other.Architecture Then Return False
        If LevelSpecified AndAlso Not Level = other.Level Then Return False
        If RevisionSpecified AndAlso Not Revision = other.Revision Then Return False
        If CountSpecified AndAlso Not Count = other.Count Then Return False

        Return True
    End Function
End Class
