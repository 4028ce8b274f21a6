Imports System.Xml.Serialization

Public Class DriveInformation
    <XmlAttribute()>
    Public Property Name() As String
    <XmlAttribute()>
    Public Property VolumeLabel() As String
    <XmlAttribute()>
    Public Property DriveFormat() As String
    <XmlAttribute()>
    Public Property TotalSize() As Long

    ''' <summary>
    ''' The Specified flags follow the XmlSerializer pattern: an attribute whose flag is False is
    ''' not written, and reading an attribute sets its flag.
    ''' </summary>
    <XmlIgnore()>
    Public Property NameSpecified() As Boolean
    <XmlIgnore()>
    Public Property VolumeLabelSpecified() As Boolean
    <XmlIgnore()>
    Public Property DriveFormatSpecified() As Boolean
    <XmlIgnore()>
    Public Property TotalSizeSpecified() As Boolean

    ''' <summary>
    ''' Compares only the fields specified on this instance, so an instance with no flags set
    ''' matches any drive. The name ignores case, label and format are compared ordinally, and size
    ''' exactly.
    ''' </summary>
    Public Function Match(other As DriveInformation) As Boolean
        If NameSpecified AndAlso Not String.Equals(Name, other.Name, StringComparison.OrdinalIgnoreCase) Then Return False
        If VolumeLabelSpecified AndAlso Not String.Equals(VolumeLabel, other.VolumeLabel) Then Return False
        If DriveFormatSpecified AndAlso Not String.Equals(DriveFormat, other.DriveFormat) Then Return False
        If TotalSizeSpecified AndAlso Not TotalSize = other.TotalSize Then Return False

        Return True
    End Function
End Class
