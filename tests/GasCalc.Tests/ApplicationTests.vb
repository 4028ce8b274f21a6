Imports System.IO
Imports GasCalc

''' <summary>
''' GasCalc.Application and its licence handler as the add-in and GasCalc2 use them. No key is
''' installed, so the library runs in its Demo mode.
''' </summary>
Public Class ApplicationTests
    ''' <summary>
    ''' Each test gets its own Application, because xUnit creates a new class instance for every
    ''' test. The tests check that module properties are cached, that demo gases add up to 100 and
    ''' are recognised, and that the 59-component conversion round-trips. They also check the Demo
    ''' licence state with no key, that an unsigned key is refused, that modules return error texts
    ''' for non-demo gases, and how ErrorMessage formats codes.
    ''' </summary>
    Private ReadOnly App As New GasCalc.Application()

    Private Function NonDemoGan() As IGan
        ' The components add up to 100 (0+90+5+1+3+1) but match no demo gas.
        Return App.CreateGanFromComponents(0, 90, 5, 1, 3, 1)
    End Function

    <Fact>
    Public Sub ModulePropertiesReturnOneInstanceAndCreateNewAFreshOne()
        Assert.Same(App.Combustion, App.Combustion)
        Assert.Same(App.GasProp, App.GasProp)
        ' CreateNewCombustion builds a separate instance from the one the Combustion property
        ' keeps returning.
        Assert.NotSame(App.Combustion, App.CreateNewCombustion())
    End Sub

    <Fact>
    Public Sub EveryDemoGanSumsToHundredAndIsRecognised()
        For Each demo As DemoGan In [Enum].GetValues(GetType(DemoGan))
            Dim gan As IGan = App.CreateDemoGan(demo)
            Assert.InRange(gan.Sum, 100 - 0.00001, 100 + 0.00001)
            ' A clone is tested, so recognition goes by the gas values and not by object identity.
            Assert.True(App.LicenseHandler.IsDemoGan(gan.Clone()), demo.ToString())
        Next
        Assert.False(App.LicenseHandler.IsDemoGan(NonDemoGan()))
    End Sub

    <Fact>
    Public Sub GanFrom59IsoComponentsInvertsTo59IsoComponents()
        Dim gan As IGan = App.CreateDemoGan(DemoGan.X58)
        Assert.Equal(gan, App.CreateGanFrom59IsoComponents(gan.To59IsoComponents()))
    End Sub

    <Fact>
    Public Sub WithoutKeyEveryModuleIsDemo()
        Dim handler As ILicenseHandler = App.LicenseHandler
        Assert.Contains("Demo", handler.LicenseStateAsString)
        Assert.Equal(LicenseState.Demo, handler.MaximumModuleState)
        ' The default Date value is expected, because no module has an expiry.
        Assert.Equal(New Date, handler.MinimumModuleExpireDate)
        Assert.Equal(VerificationState.NoLicenseFileFound, handler.VerificationState)
        Assert.True(File.Exists(Path.Combine(handler.FullPath, "GasCalc.dll")))
        For Each state As LicenseState In {handler.Lic_SGERG, handler.Lic_AGA8, handler.Lic_CO2Emission, handler.Lic_TransportProperties,
                                           handler.Lic_GERGWater, handler.Lic_MethaneNumber, handler.Lic_GasProperties, handler.Lic_Gerg2008,
                                           handler.Lic_Compressor, handler.Lic_Combustion, handler.Lic_Orifice, handler.Lic_PreHeater, handler.Lic_DocumentationFiles}
            Assert.Equal(LicenseState.Demo, state)
        Next
    End Sub

    <Fact>
    Public Sub SetKeyWithAnUnsignedFileChangesNothing()
        Dim key As String = Path.GetTempFileName()
        File.WriteAllText(key, "<License><Software Name=""GasCalc""><Modules><Module Name=""Combustion"" /></Modules></Software></License>")
        ' The key file has no signature, so after SetKey every module stays Demo and no
        ' license.lic is copied into the library's folder.
        App.LicenseHandler.SetKey(key)
        File.Delete(key)

        Assert.Equal(LicenseState.Demo, App.LicenseHandler.Lic_Combustion)
        Assert.False(File.Exists(App.LicenseHandler.FullPath & "license.lic"))
    End Sub

    <Fact>
    Public Sub InDemoModeANonDemoGanIsRefusedWithTheModuleText()
        ' Module results are Objects that hold either a Double or an "[Err n: ...]" string. The
        ' code differs by module: 4 for TranProp, 6 for Gerg2008 and 1 for GasProp.
        App.TranProp.calc_TransportPressure(NonDemoGan(), 5, 280, 0)
        Assert.StartsWith("[Err 4: ", CStr(App.TranProp.DynVis))

        App.Gerg2008.Calc_Gerg08_Z(NonDemoGan(), 5, 280, 1, 0)
        Assert.StartsWith("[Err 6: ", CStr(App.Gerg2008.Z))

        App.GasProp.Calc_GasProp_Var(NonDemoGan(), 288.15, 288.15, 0.101325, 0)
        Assert.StartsWith("[Err 1: ", CStr(App.GasProp.Z))
    End Sub

    <Fact>
    Public Sub ErrorMessageNamesKnownAndUnknownCodes()
        Assert.StartsWith("[Err 219: Pressure", ErrorMessage.Message(219))
        ' An unknown code yields code 999999, and the requested number appears in the text.
        Assert.Equal("[Err 999999: Error description for ErrNo 4711 does not exist]", ErrorMessage.Message(4711))
        ' A number passed with error code 0 comes back from MessageToCell unchanged.
        Assert.Equal(1.5, ErrorMessage.MessageToCell(1.5, 0))
    End Sub
End Class
