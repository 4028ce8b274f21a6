Imports GasCalc

''' <summary>
''' Each module of GasCalc.Application computes a demo gas through the native modules, gives
''' numbers that follow the gas or the state, and turns an invalid input into its error text.
''' </summary>
Public Class ModuleTests
    ''' <summary>
    ''' Each test drives one module of a fresh Application with two demo gases, a North Sea H gas
    ''' and a Holland L gas. It computes once, reads a result property, then computes again with
    ''' another gas or input and requires two different Doubles. It then passes an out-of-range
    ''' input and expects an "[Err n: " string in a result property. Results are read from
    ''' properties after each Calc call, so a read reflects the latest call on that module instance.
    ''' </summary>
    Private ReadOnly App As New GasCalc.Application()
    Private ReadOnly North As IGan = App.CreateDemoGan(DemoGan.NordseeErdgasH)
    Private ReadOnly Holland As IGan = App.CreateDemoGan(DemoGan.HollandErdgasL)

    ''' <summary>
    ''' Both results are numbers, not error texts, and they differ.
    ''' </summary>
    Private Shared Sub AssertDiffer(first As Object, second As Object)
        Assert.IsType(Of Double)(first)
        Assert.IsType(Of Double)(second)
        ' The comparison is exact, so any change in the result passes.
        Assert.NotEqual(CDbl(first), CDbl(second))
    End Sub

    <Fact>
    Public Sub Aga8()
        App.Aga8.Calc_AGA8(North, 5, 283.15, 0)
        Dim z As Object = App.Aga8.Z
        App.Aga8.Calc_AGA8(North, 8, 283.15, 0)
        AssertDiffer(z, App.Aga8.Z)
        ' A pressure argument of 0 is refused with Err 202, the same code Compress, GWater and
        ' both SGERG variants give.
        App.Aga8.Calc_AGA8(North, 0, 283.15, 0)
        Assert.StartsWith("[Err 202: ", CStr(App.Aga8.Rho))
    End Sub

    <Fact>
    Public Sub CO2()
        App.CO2.Calc_Spec(North, 0)
        Dim eSpec As Object = App.CO2.E_spec
        App.CO2.Calc_Spec(Holland, 0)
        AssertDiffer(eSpec, App.CO2.E_spec)
        ' This variant takes three numbers in place of a gas. Changing the first from 42.856 to
        ' 42.0 turns the result into Err 7.
        App.CO2.Calc_Spec_Sim(42.856, 0.83363, 1.91, 0)
        Assert.IsType(Of Double)(App.CO2.Hiv_s)
        App.CO2.Calc_Spec_Sim(42.0, 0.83363, 1.91, 0)
        Assert.StartsWith("[Err 7: ", CStr(App.CO2.E_spec_s))
    End Sub

    <Fact>
    Public Sub Combustion()
        App.Combustion.calc_Combustion(North, 1.2, 20, 1013, 273, 0)
        Dim air As Object = App.Combustion.Vol_Air
        App.Combustion.calc_Combustion(Holland, 1.2, 20, 1013, 273, 0)
        AssertDiffer(air, App.Combustion.Vol_Air)
        App.Combustion.calc_Exhaust(North, 1.2, 20, 1013, 273, 0.1015, 380, 0)
        Assert.IsType(Of Double)(App.Combustion.Prop_Res9(1))
        ' A 0 in the second argument gives Err 205, the code Heater and Orifice also use for their
        ' refused inputs.
        App.Combustion.calc_Exhaust(North, 0, 20, 1013, 273, 0.1015, 380, 0)
        Assert.StartsWith("[Err 205: ", CStr(App.Combustion.Rho_dry))
    End Sub

    <Fact>
    Public Sub Compress()
        App.Compress.calc_Comp_A(North, 1, 5, 288.15, 420, 0.95, 1000, 0)
        Dim dh As Object = App.Compress.dh_A
        App.Compress.calc_Comp_A(North, 1, 6, 288.15, 440, 0.95, 1000, 0)
        AssertDiffer(dh, App.Compress.dh_A)
        App.Compress.calc_Comp_Vn(North, 0, 288.15, 1000, 0)
        Assert.StartsWith("[Err 202: ", CStr(App.Compress.Vn))
    End Sub

    <Fact>
    Public Sub GasProp1995()
        App.GasProp1995.Calc_GASPROP(North, 0)
        Dim hs As Object = App.GasProp1995.Hs
        App.GasProp1995.Calc_GASPROP(Holland, 0)
        AssertDiffer(hs, App.GasProp1995.Hs)
        ' 350 together with a last argument of 1 is refused with Err 218, as in the GasProp test
        ' below.
        App.GasProp1995.Calc_GASPROP_Variable(North, 0.101325, 350, 273.15, 1)
        Assert.StartsWith("[Err 218: ", CStr(App.GasProp1995.Hs))
    End Sub

    <Fact>
    Public Sub GasProp()
        App.GasProp.Calc_GasProp(North, 298.15, 273.15, 0.101325, 0)
        Dim hs As Object = App.GasProp.Hm_o_G
        App.GasProp.Calc_GasProp(Holland, 298.15, 273.15, 0.101325, 0)
        AssertDiffer(hs, App.GasProp.Hm_o_G)
        App.GasProp.Calc_GasProp_Var(North, 298.15, 273.15, 0.101325, 0)
        Assert.IsType(Of Double)(App.GasProp.Hv_G)
        App.GasProp.Calc_GasProp_Var(North, 350, 273.15, 0.101325, 1)
        Assert.StartsWith("[Err 218: ", CStr(App.GasProp.Hv_G))

        ' The conversion keeps the sum at 100 within 0.001 while changing methane's share.
        Dim vol As IGan = App.GasProp.X58_mol_x58_vol(North, 0, 0)
        Assert.InRange(vol.Sum, 99.999, 100.001)
        Assert.NotEqual(North.CH4, vol.CH4)
        Dim errNo As Short
        ' errNo is passed ByRef, and 3 as the second argument makes the module set it to a
        ' non-zero code.
        App.GasProp.X58_mol_x58_vol(North, 3, errNo)
        Assert.NotEqual(0S, errNo)
    End Sub

    <Fact>
    Public Sub Gerg2008()
        App.Gerg2008.Calc_Gerg08(North, 5, 283.15, 1, 0)
        ' Prop11(1) from the full calculation is compared with Z from the Z-only calculation on
        ' the other gas.
        Dim z As Object = App.Gerg2008.Prop11(1)
        App.Gerg2008.Calc_Gerg08_Z(Holland, 5, 283.15, 1, 0)
        AssertDiffer(z, App.Gerg2008.Z)
        App.Gerg2008.Calc_FLASH(North, 5, 200, 0)
        Assert.IsType(Of Double)(App.Gerg2008.F_vap)
        App.Gerg2008.Calc_Gerg08_Z(North, 5, 0, 1, 0)
        Assert.StartsWith("[Err 203: ", CStr(App.Gerg2008.Z))
    End Sub

    <Fact>
    Public Sub GWater()
        App.GWater.Calc_w(North, 5, 278.15, 0)
        Dim water As Object = App.GWater.Dew_mas
        ' Feeding the water content found at 278.15 back into the dew-point calculation must
        ' return 278.15 to within 0.05.
        App.GWater.Calc_Dew_T(North, 5, CDbl(water), 0)
        Assert.InRange(CDbl(App.GWater.Dew_T), 278.1, 278.2)
        App.GWater.Calc_w(North, 5, 268.15, 0)
        AssertDiffer(water, App.GWater.Dew_mas)
        App.GWater.Calc_w(North, 0, 278.15, 0)
        Assert.StartsWith("[Err 202: ", CStr(App.GWater.Dew_mas))
    End Sub

    <Fact>
    Public Sub Heater()
        App.Heater.Calc_Heater(North, 8, 1.6, 283.15, 278.15, 100000, 98, 0)
        Dim power As Object = App.Heater.PH
        App.Heater.Calc_Heater(North, 8, 1.6, 283.15, 278.15, 50000, 98, 0)
        AssertDiffer(power, App.Heater.PH)
        App.Heater.Calc_Heater(North, 8, 1.6, 283.15, 278.15, 100000, 0, 0)
        Assert.StartsWith("[Err 205: ", CStr(App.Heater.PB))
    End Sub

    <Fact>
    Public Sub MNumber()
        App.MNumber.Calc_MN_RG_x21(North, 0)
        Dim mn As Object = App.MNumber.MN_RG_x21
        App.MNumber.Calc_MN_RG_x21(Holland, 0)
        AssertDiffer(mn, App.MNumber.MN_RG_x21)
        App.MNumber.Calc_MN_EN(North, 1, 1, 0)
        Assert.IsType(Of Double)(App.MNumber.MN_EN)
        App.MNumber.Calc_MN_RG_s(42.856, 0.83363, 1.91, 0)
        Assert.IsType(Of Double)(App.MNumber.MN_RG_s)
        App.MNumber.Calc_MN_RG_s(42.856, 0.83363, 2.5, 0)
        Assert.StartsWith("[Err 5: ", CStr(App.MNumber.MN_RG_s))
    End Sub

    <Fact>
    Public Sub SGerg()
        ' Both SGERG variants implement ISGerg and must give the same error code for the same
        ' input.
        For Each sgerg As ISGerg In {App.SGerg, App.SGerg88}
            sgerg.Calc_SGERG_xi(North, 5, 283.15, 0)
            Dim z As Object = sgerg.SGERG_Z_x21
            sgerg.Calc_SGERG_xi(Holland, 5, 283.15, 0)
            AssertDiffer(z, sgerg.SGERG_Z_x21)
            sgerg.Calc_SGERG(42.856, 0.83363, 1.91, 0, 5, 283.15, 0)
            Assert.IsType(Of Double)(sgerg.SGERG_Z)
            sgerg.Calc_SGERG(42.856, 0.83363, 1.91, 0, 0, 283.15, 0)
            Assert.StartsWith("[Err 202: ", CStr(sgerg.SGERG_Z))
        Next
    End Sub

    <Fact>
    Public Sub TranProp()
        App.TranProp.calc_TransportPressure(North, 5, 283.15, 0)
        Dim viscosity As Object = App.TranProp.DynVis
        App.TranProp.calc_TransportDensity(North, 40, 283.15, 0)
        ' DynVis comes from the pressure-based calculation and DynVis_d from the density-based
        ' one.
        AssertDiffer(viscosity, App.TranProp.DynVis_d)
        App.TranProp.calc_TransportPressure(North, 5, 0, 0)
        Assert.StartsWith("[Err 203: ", CStr(App.TranProp.Lambda))
    End Sub

    <Fact>
    Public Sub Orifice()
        App.Orifice.calc_Orifice(North, 5, 283.15, 500, 100, 200, 0.0000166, 0.0000116, 1, 0)
        Dim vn As Object = App.Orifice.Vn
        App.Orifice.calc_Orifice(North, 5, 283.15, 250, 100, 200, 0.0000166, 0.0000116, 1, 0)
        AssertDiffer(vn, App.Orifice.Vn)
        ' Raising the second size from 100 to 250, past the third value of 200, gives Err 205 in
        ' Prop18(1).
        App.Orifice.calc_Orifice(North, 5, 283.15, 500, 250, 200, 0.0000166, 0.0000116, 1, 0)
        Assert.StartsWith("[Err 205: ", CStr(App.Orifice.Prop18(1)))
    End Sub
End Class
