Imports System.IO
Imports GasCalc

''' <summary>
''' The two libraries as their callers use them: the licence core writes a request and reads a key,
''' and GasCalc.Application computes a demo gas with every module.
''' </summary>
Module Program
    Sub Main()
        ' The licence core is created with a product name and a version string, both passed as
        ' text.
        Dim license As New pMeter.License.Core.License("GasCalc", "2.0.0.0")
        Dim request As String = Path.Combine(Path.GetTempPath(), "license.req")
        ' Writes the request to the user's temp folder, and the path is printed next.
        license.WriteRequestFile(request)
        Console.WriteLine("Licence request written to {0}", request)
        ' Reads the key file from the program's folder. State is printed afterwards to show the
        ' result of the check.
        license.ReadKey(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "license.lic"))
        Console.WriteLine("Key verification: {0}", license.State)

        Dim app As New GasCalc.Application()
        ' Reports the library's own licence state, separate from the License object above.
        Console.WriteLine("GasCalc: {0}, every module {1}", app.LicenseHandler.LicenseStateAsString, app.LicenseHandler.MaximumModuleState)

        Dim gan As IGan = app.CreateDemoGan(DemoGan.NordseeErdgasH)
        Console.WriteLine("Demo gas NordseeErdgasH: {0}", gan)

        ' Each module follows one pattern: a Calc call fills its result properties, which are read
        ' right after it. Each Show must therefore follow its own call.
        app.GasProp.Calc_GasProp(gan, 298.15, 273.15, 0.101325, 0)
        Show("GasProp Hs [MJ/m3]", app.GasProp.Hv_G)
        app.GasProp1995.Calc_GASPROP(gan, 0)
        Show("GasProp1995 Hs [kWh/m3]", app.GasProp1995.Hsv_kWh)
        app.Gerg2008.Calc_Gerg08(gan, 5, 283.15, 1, 0)
        Show("GERG 2008 Z at 5 MPa, 283.15 K", app.Gerg2008.Z)
        app.Aga8.Calc_AGA8(gan, 5, 283.15, 0)
        Show("AGA8 Z at 5 MPa, 283.15 K", app.Aga8.Z)
        app.SGerg.Calc_SGERG_xi(gan, 5, 283.15, 0)
        Show("SGERG Z at 5 MPa, 283.15 K", app.SGerg.SGERG_Z_x21)
        app.SGerg88.Calc_SGERG_xi(gan, 5, 283.15, 0)
        Show("SGERG-88 Z at 5 MPa, 283.15 K", app.SGerg88.SGERG_Z_x21)
        app.MNumber.Calc_MN_RG_x21(gan, 0)
        Show("Methane number", app.MNumber.MN_RG_x21)
        app.CO2.Calc_Spec(gan, 0)
        Show("CO2 emission factor [t/TJ]", app.CO2.E_spec)
        app.TranProp.calc_TransportPressure(gan, 5, 283.15, 0)
        Show("Dynamic viscosity [µPa s]", app.TranProp.DynVis)
        app.Combustion.calc_Combustion(gan, 1.2, 20, 1013, 273, 0)
        Show("Combustion air [m3/m3]", app.Combustion.Vol_Air)
        app.Compress.calc_Comp_A(gan, 1, 5, 288.15, 420, 0.95, 1000, 0)
        Show("Compressor dh [kJ/kg]", app.Compress.dh_A)
        app.GWater.Calc_w(gan, 5, 278.15, 0)
        Show("Water content [mg/m3]", app.GWater.Dew_mas)
        app.Heater.Calc_Heater(gan, 8, 1.6, 283.15, 278.15, 100000, 98, 0)
        Show("Pre-heater power [kW]", app.Heater.PH)
        app.Orifice.calc_Orifice(gan, 5, 283.15, 500, 100, 200, 0.0000166, 0.0000116, 1, 0)
        Show("Orifice Vn [m3/h]", app.Orifice.Vn)

        ' An analysis built from the components 0, 90 and 10 rather than a demo gas, run through
        ' the same transport call.
        app.TranProp.calc_TransportPressure(app.CreateGanFromComponents(0, 90, 10), 5, 283.15, 0)
        Show("Not a demo gas", app.TranProp.DynVis)
    End Sub

    Private Sub Show(name As String, value As Object)
        ' The name is left-aligned in 32 characters. "Methane number" has 14, so 18 spaces follow
        ' before the value.
        Console.WriteLine("  {0,-32} {1}", name, value)
    End Sub
End Module
