Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Serialized under the type name License. Both sections are created on construction, so a request
''' can be filled without null checks.
''' </summary>
<XmlType(TypeName:="License")>
Public Class LicenseInformation
    Public Property Hardware As New HardwareInformation
    Public Property Software As New SoftwareInformation
End Class

<XmlType(TypeName:="Module")>
Public Class ModuleInformation
    <XmlAttribute()>
    Public Property Name As String
    ''' <summary>
    ''' A False value is left out of the XML, and an absent attribute reads as False.
    ''' </summary>
    <XmlAttribute(), DefaultValue(False)>
    Public Property IsDemo As Boolean
    <XmlAttribute()>
    Public Property Expiration As DateTime
End Class

Public Class SoftwareInformation
    <XmlAttribute()>
    Public Property Name As String
    <XmlAttribute()>
    Public Property Version As String
    Public Property Modules As New List(Of ModuleInformation)

    Public Sub New()
        ' The initializer has just set an empty list, so this always sets Modules to Nothing, and
        ' an unfilled instance writes no Modules element.
        If Modules IsNot Nothing AndAlso Modules.Count < 1 Then
            Modules = Nothing
        End If
    End Sub
End Class
