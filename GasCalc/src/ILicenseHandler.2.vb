' Declares the COM-visible LicenseState enum and a license interface. The interface exposes one
' LicenseState per module, an overall MaximumModuleState and a Date. It also offers SetKey, which
' takes a file path, FormLicense, and IsDemoGan, which checks a gan typed Object.
Imports System.Runtime.InteropServices

<ComVisible(True)>
<Guid("63A8CBED-C1C5-4902-8B46-98518B116748")>
Public Enum LicenseState
    ''' <summary>
    ''' The explicit values are part of the COM contract, and they order None below Demo below Valid
    ''' numerically.
    ''' </summary>
    None = 0
    Demo = 1
    Valid = 2
End Enum

<ComVisible(True)>
<Guid("EA0B3A41-825F-46A8-881D-B17FE1F8A661")>
Public Interface ILicenseHandler

    ReadOnly Property FullPath As String

    ReadOnly Property LicenseStateAsString As String

    ReadOnly Property MaximumModuleState As LicenseState

    ReadOnly Property MinimumModuleExpireDate As Date

    ReadOnly Property Lic_SGERG As LicenseState

    ReadOnly Property Lic_AGA8 As LicenseState

    ReadOnly Property Lic_CO2Emission As LicenseState

    ReadOnly Property Lic_TransportProperties As LicenseState

    ReadOnly Property Lic_GERGWater As LicenseState

    ReadOnly Property Lic_MethaneNumber As LicenseState

    ReadOnly Property Lic_GasProperties As LicenseState

    ReadOnly Property Lic_Gerg2008 As LicenseState

    ReadOnly Property Lic_Compressor As LicenseState

    ReadOnly Property Lic_Combustion As LicenseState

    ReadOnly Property Lic_Orifice As LicenseState

    ReadOnly Property Lic_PreHeater As LicenseState

    Function IsDemoGan(ByVal gan As Object) As Boolean

    Sub SetKey(file As String)

    Sub FormLicense()

    ReadOnly Property VerificationState As VerificationState

    ReadOnly Property Lic_DocumentationFiles As LicenseState

End Interface
