Imports System.Xml.Serialization

''' <summary>
''' The lists, Identity and System serialize as child elements. Only the two Validation properties
''' become attributes of this element.
''' </summary>
Public Class HardwareInformation
    Public Property Identity As IdentityInformation
    Public Property Network As List(Of NetworkInformation)
    <XmlAttribute()>
    Public Property NetworkValidation As Validation
    Public Property Drives As List(Of DriveInformation)
    <XmlAttribute()>
    Public Property DrivesValidation As Validation
    Public Property System As SystemInformation
End Class
