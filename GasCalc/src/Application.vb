Imports System.Runtime.InteropServices

''' <summary>
''' The entry point of the library for .NET and COM clients. Each module property returns the same
''' instance on every call: clients calculate in one call and read the results in the next, and
''' lock on these objects. The CreateNew… functions return fresh instances.
''' </summary>
<ComVisible(True), ProgId("GasCalc.Application"), ClassInterface(ClassInterfaceType.None)>
Public Class Application
    Implements IApplication

    ''' <summary>
    ''' Each module field holds the one instance its property hands out. The fields are ReadOnly and
    ''' set only in the constructor, so the same object is returned for the life of this
    ''' Application.
    ''' </summary>
    Private ReadOnly _LicenseHandler As ILicenseHandler
    Private ReadOnly _Aga8 As IAGA8
    Private ReadOnly _CO2 As ICO2
    Private ReadOnly _Combustion As ICombustion
    Private ReadOnly _Compress As ICompress
    Private ReadOnly _GasProp1995 As IGasProp1995
    Private ReadOnly _Gerg2008 As IGerg2008
    Private ReadOnly _GWater As IGWater
    Private ReadOnly _Heater As IHeater
    Private ReadOnly _MNumber As IMNumber
    Private ReadOnly _SGerg As ISGerg
    ''' <summary>
    ''' SGerg and SGerg88 share the ISGerg interface but are built from different classes.
    ''' </summary>
    Private ReadOnly _SGerg88 As ISGerg
    Private ReadOnly _TranProp As ITranProp
    Private ReadOnly _Orifice As IOrifice
    Private ReadOnly _GasProp As IGasProp

    Public Sub New()
        ' The licence handler is assigned before the modules because each module receives Me while
        ' this constructor runs and can see only fields already set. AGA8, for one, checks its
        ' licence through Application.LicenseHandler.
        _LicenseHandler = New LicenseHandler(Me)
        _Aga8 = CreateNewAga8()
        _CO2 = CreateNewCO2()
        _Combustion = CreateNewCombustion()
        _Compress = CreateNewCompress()
        _GasProp1995 = CreateNewGasProp1995()
        _Gerg2008 = CreateNewGerg2008()
        _GWater = CreateNewGWater()
        _Heater = CreateNewHeater()
        _MNumber = CreateNewMNumber()
        _SGerg = CreateNewSGerg()
        _SGerg88 = CreateNewSGerg88()
        _TranProp = CreateNewTranProp()
        _Orifice = CreateNewOrifice()
        _GasProp = CreateNewGasProp()
    End Sub

    Public ReadOnly Property LicenseHandler() As ILicenseHandler Implements IApplication.LicenseHandler
        Get
            Return _LicenseHandler
        End Get
    End Property

    Public Function CreateGan() As IGan Implements IApplication.CreateGan
        Return New Gan()
    End Function

    Public Function CreateDemoGan(DemoGan As DemoGan) As IGan Implements IApplication.CreateDemoGan
        ' The composition stored for the chosen demo gas is looked up, and a new Gan is built from
        ' it.
        Return New Gan(DemoGans.Compositions(DemoGan))
    End Function

    ''' <summary>
    ''' Takes the array, or the components one by one: components(0) is slot 0, components(1) CH4.
    ''' </summary>
    Public Function CreateGanFromComponents(ParamArray components As Double()) As IGan
        ' ParamArray lets .NET callers either list the fractions one by one or pass an array, and
        ' both forms reach the Gan constructor as one array.
        Return New Gan(components)
    End Function

    ''' <summary>
    ''' This private forwarder implements the interface member. Callers through IApplication or COM
    ''' pass an array and get the same result as the public method.
    ''' </summary>
    Private Function IApplication_CreateGanFromComponents(components As Double()) As IGan Implements IApplication.CreateGanFromComponents
        Return CreateGanFromComponents(components)
    End Function

    ''' <summary>
    ''' The inverse of IGan.To59IsoComponents: 60 elements, a leading and a trailing 0.
    ''' </summary>
    Public Function CreateGanFrom59IsoComponents(components As Double()) As IGan Implements IApplication.CreateGanFrom59IsoComponents
        ' isoOrder(n) is the Gan slot that receives ISO position n + 1. For example, components(1)
        ' goes to data(1), components(2) to data(4) and components(8) to data(22). The 58 entries
        ' fill slots 1 to 58 once each, so only components(1) to components(58) are read and
        ' data(0) keeps 0.
        Dim isoOrder As Integer() = {1, 4, 5, 6, 7, 8, 9, 22, 10, 23, 24, 25, 26, 11, 12, 13, 14, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47, 48, 49, 17, 20, 21, 50, 51, 19, 52, 53, 15, 54, 16, 2, 18, 3, 55, 56, 57, 58}
        ' Indexes run from 0 to 58. A components array shorter than 59 elements makes the loop
        ' throw IndexOutOfRangeException.
        Dim data(58) As Double
        For n As Integer = 0 To isoOrder.Length - 1
            data(isoOrder(n)) = components(n + 1)
        Next
        Return New Gan(data)
    End Function

    Public ReadOnly Property Aga8 As IAGA8 Implements IApplication.Aga8
        Get
            ' Module properties return the cached instance. Results stored by one calculation stay
            ' readable on the same object only until the next calculation, so callers sharing it
            ' must hold a lock across both steps.
            Return _Aga8
        End Get
    End Property

    Public ReadOnly Property CO2 As ICO2 Implements IApplication.CO2
        Get
            Return _CO2
        End Get
    End Property

    Public ReadOnly Property Combustion As ICombustion Implements IApplication.Combustion
        Get
            Return _Combustion
        End Get
    End Property

    Public ReadOnly Property Compress As ICompress Implements IApplication.Compress
        Get
            Return _Compress
        End Get
    End Property

    Public ReadOnly Property GasProp1995 As IGasProp1995 Implements IApplication.GasProp1995
        Get
            Return _GasProp1995
        End Get
    End Property

    Public ReadOnly Property Gerg2008 As IGerg2008 Implements IApplication.Gerg2008
        Get
            Return _Gerg2008
        End Get
    End Property

    Public ReadOnly Property GWater As IGWater Implements IApplication.GWater
        Get
            Return _GWater
        End Get
    End Property

    Public ReadOnly Property Heater As IHeater Implements IApplication.Heater
        Get
            Return _Heater
        End Get
    End Property

    Public ReadOnly Property MNumber As IMNumber Implements IApplication.MNumber
        Get
            Return _MNumber
        End Get
    End Property

    Public ReadOnly Property SGerg As ISGerg Implements IApplication.SGerg
        Get
            Return _SGerg
        End Get
    End Property

    Public ReadOnly Property SGerg88 As ISGerg Implements IApplication.SGerg88
        Get
            Return _SGerg88
        End Get
    End Property

    Public ReadOnly Property TranProp As ITranProp Implements IApplication.TranProp
        Get
            Return _TranProp
        End Get
    End Property

    Public ReadOnly Property Orifice As IOrifice Implements IApplication.Orifice
        Get
            Return _Orifice
        End Get
    End Property

    Public ReadOnly Property GasProp As IGasProp Implements IApplication.GasProp
        Get
            Return _GasProp
        End Get
    End Property

    Public Function CreateNewAga8() As IAGA8 Implements IApplication.CreateNewAga8
        ' Each CreateNew… call returns an independent instance with this Application as its
        ' parent. For AGA8, licence checks therefore run through this Application's handler while
        ' its result fields are its own.
        Return New AGA8(Me)
    End Function

    Public Function CreateNewCO2() As ICO2 Implements IApplication.CreateNewCO2
        Return New CO2(Me)
    End Function

    Public Function CreateNewCombustion() As ICombustion Implements IApplication.CreateNewCombustion
        Return New Combustion(Me)
    End Function

    Public Function CreateNewCompress() As ICompress Implements IApplication.CreateNewCompress
        Return New Compress(Me)
    End Function

    Public Function CreateNewGasProp1995() As IGasProp1995 Implements IApplication.CreateNewGasProp1995
        Return New GasProp1995(Me)
    End Function

    Public Function CreateNewGerg2008() As IGerg2008 Implements IApplication.CreateNewGerg2008
        Return New Gerg2008(Me)
    End Function

    Public Function CreateNewGWater() As IGWater Implements IApplication.CreateNewGWater
        Return New GWater(Me)
    End Function

    Public Function CreateNewHeater() As IHeater Implements IApplication.CreateNewHeater
        Return New Heater(Me)
    End Function

    Public Function CreateNewMNumber() As IMNumber Implements IApplication.CreateNewMNumber
        Return New MNumber(Me)
    End Function

    Public Function CreateNewSGerg() As ISGerg Implements IApplication.CreateNewSGerg
        Return New SGerg(Me)
    End Function

    Public Function CreateNewSGerg88() As ISGerg Implements IApplication.CreateNewSGerg88
        Return New SGerg88(Me)
    End Function

    Public Function CreateNewTranProp() As ITranProp Implements IApplication.CreateNewTranProp
        Return New TranProp(Me)
    End Function

    Public Function CreateNewOrifice() As IOrifice Implements IApplication.CreateNewOrifice
        Return New Orifice(Me)
    End Function

    Public Function CreateNewGasProp() As IGasProp Implements IApplication.CreateNewGasProp
        ' The GasProp module is backed by the GasProp2016 class.
        Return New GasProp2016(Me)
    End Function
End Class
