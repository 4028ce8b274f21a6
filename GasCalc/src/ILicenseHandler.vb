''' <summary>
''' Supplies the license data the license form reads: an overall state and its display text, the
''' earliest module expiry date, and one LicenseState per module. SetKey is called by that form with
''' a chosen .lic file path before it re-reads every property. Unlike the surrounding interfaces, it
''' carries no COM attributes.
''' </summary>
Public Interface ILicenseHandler

    ReadOnly Property LicenseState As LicenseState

    ReadOnly Property LicenseStateAsString As String

    ''' <summary>
    ''' The minimum expire date of the modules.
    ''' </summary>
    ReadOnly Property MinimumModuleExpireDate As DateTime

    ReadOnly Property Lic_AGA8 As LicenseState

    ReadOnly Property Lic_CO2Emission As LicenseState

    ReadOnly Property Lic_Combustion As LicenseState

    ReadOnly Property Lic_Compressor As LicenseState

    ReadOnly Property Lic_GasProperties As LicenseState

    ReadOnly Property Lic_Gerg2008 As LicenseState

    ReadOnly Property Lic_GERGWater As LicenseState

    ReadOnly Property Lic_PreHeater As LicenseState

    ReadOnly Property Lic_MethaneNumber As LicenseState

    ReadOnly Property Lic_SGERG As LicenseState

    ReadOnly Property Lic_TransportProperties As LicenseState

    ReadOnly Property Lic_Orifice As LicenseState

    Sub SetKey(key As String)
End Interface
