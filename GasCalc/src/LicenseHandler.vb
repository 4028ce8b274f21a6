Imports System.IO
Imports System.Runtime.InteropServices
Imports Core = pMeter.License.Core

''' <summary>
''' The licence of GasCalc, read from FullPath &amp; "license.lic" through pMeter.License.Core. While no
''' valid key is loaded every module is in Demo state: the calculations accept only the demo gas
''' analyses. Module states of a valid key are mapped by name, as the two enums number differently.
''' </summary>
<ComVisible(False)>
Friend Class LicenseHandler
    Implements ILicenseHandler

    ''' <summary>
    ''' This name and the assembly version are passed to every Core.License this class creates.
    ''' </summary>
    Private Const SoftwareName As String = "GasCalc"

    Private ReadOnly Application As IApplication
    ''' <summary>
    ''' The constructor sets this field, and SetKey replaces it, but only with a key that has been
    ''' verified.
    ''' </summary>
    Private _License As Core.License

    Public Sub New(application As IApplication)
        Me.Application = application
        _License = ReadKey(FullPath & "license.lic")
    End Sub

    ''' <summary>
    ''' An exception while reading leaves no half-read licence behind: the method returns a fresh
    ''' License that has had no key read into it. Reading exceptions are never passed to the caller.
    ''' </summary>
    Private Shared Function ReadKey(file As String) As Core.License
        Dim license As New Core.License(SoftwareName, GetType(LicenseHandler).Assembly.GetName().Version.ToString())
        Try
            license.ReadKey(file)
        Catch ex As Exception
            Return New Core.License(SoftwareName, GetType(LicenseHandler).Assembly.GetName().Version.ToString())
        End Try
        Return license
    End Function

    ''' <summary>
    ''' Only Core's Valid verification state counts as a key. Every other verification state is
    ''' handled as if no key were loaded.
    ''' </summary>
    Private ReadOnly Property IsKeyValid As Boolean
        Get
            Return _License.State = Core.VerificationState.Valid
        End Get
    End Property

    ''' <summary>
    ''' Core states other than Valid and Demo map to None.
    ''' </summary>
    Private Shared Function ToLicenseState(state As Core.LicenseState) As LicenseState
        Select Case state
            Case Core.LicenseState.Valid
                Return LicenseState.Valid
            Case Core.LicenseState.Demo
                Return LicenseState.Demo
            Case Else
                Return LicenseState.None
        End Select
    End Function

    ''' <summary>
    ''' Each Lic_ property calls this method with its own module name. For example, if a valid key
    ''' puts "PreHeater" in Demo state, Lic_PreHeater returns Demo, and Heater then accepts only the
    ''' demo gas analyses.
    ''' </summary>
    Private Function ModuleState(moduleName As String) As LicenseState
        If Not IsKeyValid Then Return LicenseState.Demo
        Return ToLicenseState(_License.GetModuleLicenseState(moduleName))
    End Function

    Public ReadOnly Property FullPath As String Implements ILicenseHandler.FullPath
        Get
            ' The path ends with a separator, so callers can append "license.lic" directly.
            Return Path.GetDirectoryName(GetType(LicenseHandler).Assembly.Location) & Path.DirectorySeparatorChar
        End Get
    End Property

    Public ReadOnly Property LicenseStateAsString As String Implements ILicenseHandler.LicenseStateAsString
        Get
            ' Without a valid key, MaximumModuleState is Demo, so this returns "Demo version".
            Select Case MaximumModuleState
                Case LicenseState.Valid
                    Return "Full version"
                Case LicenseState.Demo
                    Return "Demo version"
                Case Else
                    Return "Not licensed"
            End Select
        End Get
    End Property

    Public ReadOnly Property MaximumModuleState As LicenseState Implements ILicenseHandler.MaximumModuleState
        Get
            If Not IsKeyValid Then Return LicenseState.Demo
            Return ToLicenseState(_License.MaximumModuleState())
        End Get
    End Property

    Public ReadOnly Property MinimumModuleExpireDate As Date Implements ILicenseHandler.MinimumModuleExpireDate
        Get
            ' Without a valid key, this returns the default Date value.
            If Not IsKeyValid Then Return New Date
            Return _License.MinimumModuleExpireDate()
        End Get
    End Property

    Public ReadOnly Property VerificationState As VerificationState Implements ILicenseHandler.VerificationState
        Get
            ' A valid key whose minimum expiry equals the default Date reports NoDateTest. Any
            ' other case converts Core's state by name, so every Core.VerificationState name must
            ' also exist in VerificationState, or Enum.Parse throws.
            If IsKeyValid AndAlso MinimumModuleExpireDate = New Date Then Return VerificationState.NoDateTest
            Return DirectCast([Enum].Parse(GetType(VerificationState), _License.State.ToString()), VerificationState)
        End Get
    End Property

    Public ReadOnly Property Lic_SGERG As LicenseState Implements ILicenseHandler.Lic_SGERG
        Get
            Return ModuleState("SGERG")
        End Get
    End Property

    Public ReadOnly Property Lic_AGA8 As LicenseState Implements ILicenseHandler.Lic_AGA8
        Get
            Return ModuleState("AGA8")
        End Get
    End Property

    Public ReadOnly Property Lic_CO2Emission As LicenseState Implements ILicenseHandler.Lic_CO2Emission
        Get
            Return ModuleState("CO2Emission")
        End Get
    End Property

    Public ReadOnly Property Lic_TransportProperties As LicenseState Implements ILicenseHandler.Lic_TransportProperties
        Get
            Return ModuleState("TransportProperties")
        End Get
    End Property

    Public ReadOnly Property Lic_GERGWater As LicenseState Implements ILicenseHandler.Lic_GERGWater
        Get
            Return ModuleState("GERGWater")
        End Get
    End Property

    Public ReadOnly Property Lic_MethaneNumber As LicenseState Implements ILicenseHandler.Lic_MethaneNumber
        Get
            Return ModuleState("MethaneNumber")
        End Get
    End Property

    Public ReadOnly Property Lic_GasProperties As LicenseState Implements ILicenseHandler.Lic_GasProperties
        Get
            Return ModuleState("GasProperties")
        End Get
    End Property

    Public ReadOnly Property Lic_Gerg2008 As LicenseState Implements ILicenseHandler.Lic_Gerg2008
        Get
            Return ModuleState("Gerg2008")
        End Get
    End Property

    Public ReadOnly Property Lic_Compressor As LicenseState Implements ILicenseHandler.Lic_Compressor
        Get
            Return ModuleState("Compressor")
        End Get
    End Property

    Public ReadOnly Property Lic_Combustion As LicenseState Implements ILicenseHandler.Lic_Combustion
        Get
            Return ModuleState("Combustion")
        End Get
    End Property

    Public ReadOnly Property Lic_Orifice As LicenseState Implements ILicenseHandler.Lic_Orifice
        Get
            Return ModuleState("Orifice")
        End Get
    End Property

    Public ReadOnly Property Lic_PreHeater As LicenseState Implements ILicenseHandler.Lic_PreHeater
        Get
            Return ModuleState("PreHeater")
        End Get
    End Property

    Public ReadOnly Property Lic_DocumentationFiles As LicenseState Implements ILicenseHandler.Lic_DocumentationFiles
        Get
            Return ModuleState("DocumentationFiles")
        End Get
    End Property

    Public Function IsDemoGan(gan As Object) As Boolean Implements ILicenseHandler.IsDemoGan
        ' One gan is built for each DemoGan value and compared with Equals. The method returns
        ' True at the first match.
        For Each demo As DemoGan In [Enum].GetValues(GetType(DemoGan))
            If Application.CreateDemoGan(demo).Equals(gan) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Takes the key file over as FullPath &amp; "license.lic" only when it verifies.
    ''' </summary>
    Public Sub SetKey(file As String) Implements ILicenseHandler.SetKey
        Dim license As Core.License = ReadKey(file)
        ' A key that does not verify leaves both the current licence and license.lic untouched.
        If license.State <> Core.VerificationState.Valid Then Return
        Try
            ' The existing file is overwritten. _License changes only after the copy succeeds, so
            ' a failed copy keeps the old licence, and the exception goes no further.
            IO.File.Copy(file, FullPath & "license.lic", True)
            _License = license
        Catch ex As Exception
        End Try
    End Sub

    Public Sub FormLicense() Implements ILicenseHandler.FormLicense
        ' The licence dialog is modal, and Using disposes it once it closes.
        Using form As New FrmLicenseInfo(Application)
            form.ShowDialog()
        End Using
    End Sub
End Class
