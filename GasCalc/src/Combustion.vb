' Wraps the native combustion library for worksheet use. calc_Combustion and calc_Exhaust check
' the licence and strip the first element of the gas array. They then call the native routine and
' pad every result array with a leading 0.0, so values are read from index 1. The read-only
' properties only read the fields those two calls fill, so a calc call must come first; each
' returns the number, or the error text from ErrorMessage when the matching error code is 1 or
' more. x_conv58 is shared by both calcs, so ConvertedGan reflects whichever ran last.
Imports System.Runtime.InteropServices
''' <summary>
''' Dieser Typ stellt das Modul "Combustion" (siehe Mod_Combustion.dll) zur Verfügung
''' </summary>
<System.Security.Permissions.FileIOPermission(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True), System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Assert, Unrestricted:=True)>
Friend Class Combustion
	Implements ICombustion
    ''' <summary>
    ''' Supplies the licence handler and builds IGan objects from the padded result arrays.
    ''' </summary>
    Private ReadOnly Application As IApplication
    ''' <summary>
    ''' Scalars go by reference and arrays are marshalled In/Out, so the DLL writes its results into
    ''' the .NET arrays passed in; that is why calc_Exhaust sizes every array with ReDim before the
    ''' call.
    ''' </summary>
    Public Declare Ansi Sub exhaust Lib "Mod_Combustion.dll" Alias "exhaustcalc" (<[In](), Out()> ByVal x58() As Double, ByRef lambda As Double, ByRef phi As Double, ByRef pamb As Double, ByRef Tamb As Double, ByRef Pexh As Double, ByRef Texh As Double, ByRef check As Short, <[In](), Out()> ByVal x58_ExDry() As Double, <[In](), Out()> ByVal x58_ExHum() As Double, <[In](), Out()> ByVal x58_ExDryV() As Double, <[In](), Out()> ByVal x58_ExHumV() As Double, <[In](), Out()> ByVal x58_ExDryM() As Double, <[In](), Out()> ByVal x58_ExHumM() As Double, <[In](), Out()> ByVal ExhProp_res9() As Double, <[In](), Out()> ByVal xi_conv58() As Double, ByRef Err As Short)
    ''' <summary>
    ''' Same marshalling as exhaust; results land in res2 and xi_conv58, and the code written to Err
    ''' drives every Vol_Air getter.
    ''' </summary>
    Public Declare Ansi Sub combustion Lib "Mod_Combustion.dll" Alias "combustion" (<[In](), Out()> ByVal x58() As Double, ByRef lambda As Double, ByRef phi As Double, ByRef pamb As Double, ByRef Tamb As Double, ByRef check As Short, <[In](), Out()> ByVal res2() As Double, <[In](), Out()> ByVal xi_conv58() As Double, ByRef Err As Short)
    ''' <summary>
    ''' Runs once before the type is first used, so the DLL is loaded before any Declare call has to
    ''' resolve it.
    ''' </summary>
    Shared Sub New()
        LibraryLoader.Load("Mod_Combustion.dll")
    End Sub
    Sub New(application As IApplication)
        Me.Application = application
    End Sub
    ''' <summary>
    ''' A Valid licence accepts any gas, Demo accepts only gases IsDemoGan approves, and any other
    ''' state refuses; on refusal the callers set error code 8 instead of calling the DLL.
    ''' </summary>
    Private Function Licensed(xi As IGan) As Boolean
        Select Case Application.LicenseHandler.Lic_Combustion
            Case LicenseState.Valid
                Return True
            Case LicenseState.Demo
                Return Application.LicenseHandler.IsDemoGan(xi)
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Result arrays of calc_Exhaust: 58 values from the DLL plus the 0.0 pad at index 0, so 59
    ''' elements each.
    ''' </summary>
    Private _x58_dry() As Double
    Private _x58_hum() As Double
    Private _x58_vol_dry() As Double
    Private _x58_vol_hum() As Double
    Private _x58_mas_dry() As Double
    Private _x58_mas_hum() As Double
    ''' <summary>
    ''' calc_Exhaust state values: 9 from the DLL, 10 elements after padding, slots 1..9 meaningful.
    ''' </summary>
    Private _Res9() As Double
    ''' <summary>
    ''' calc_Combustion values: 2 from the DLL, 3 elements after padding, read at slots 1 and 2.
    ''' </summary>
    Private _Res2() As Double
    Private _Res() As Double
    Private _Hiv_Sim As Double
    ''' <summary>
    ''' Error codes of the last exhaust and combustion call; 1 or more makes every matching getter
    ''' return error text instead of a number.
    ''' </summary>
    Private Exhaust_ErrNo As Short = 0
    Private Comb_ErrNo As Short = 0
    ''' <summary>
    ''' The ArgumentException is thrown before any field is touched, so a bad argument leaves the
    ''' previous results readable.
    ''' </summary>
    Sub calc_Combustion(ByVal gan As Object, ByVal lambda As Double, phi As Double, Pamb As Double, Tamb As Double, check As Short) Implements ICombustion.calc_Combustion
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        '### Redim result-arrays
        ReDim _Res2(1)
        ' VB ReDim takes the upper bound, so _Res2(1) gives 2 zeroed slots and x_conv58(57) gives
        ' 58.
        ReDim x_conv58(57)
        '### Call DLL
        If Licensed(xi) Then
            ' The gas array goes in without its first element, the mirror of the padding applied
            ' to the outputs afterwards.
            combustion(HelperFunctions.DropFirstElemet(xi.ToArray), lambda, phi, Pamb, Tamb, check, _Res2, x_conv58, Comb_ErrNo)
        Else
            ' Unlicensed: the DLL is skipped, the arrays stay zero, and code 8 makes Vol_Air_min
            ' and Vol_Air return the error text.
            Comb_ErrNo = 8
        End If
        '### Convert to 1-based arrays
        _Res2 = HelperFunctions.InsertFirstElement(0.0, _Res2)
        ' Padding runs after both branches, so native slot k ends up at index k+1: the DLL's
        ' res2(0) becomes _Res2(1), which Vol_Air_min reads.
        x_conv58 = HelperFunctions.InsertFirstElement(0.0, x_conv58)
    End Sub
    ''' <summary>
    ''' Converted composition from whichever of calc_Combustion or calc_Exhaust ran last;
    ''' ConvertedGan reads it.
    ''' </summary>
    Private x_conv58() As Double
    ''' <summary>
    ''' Same flow as calc_Combustion but with eight result arrays and its own error code.
    ''' </summary>
    Sub calc_Exhaust(ByVal gan As Object, ByVal lambda As Double, phi As Double, Pamb As Double, Tamb As Double, P_Exh As Double, T_Exh As Double, check As Short) Implements ICombustion.calc_Exhaust
        Dim xi = TryCast(gan, IGan)
        If xi Is Nothing Then Throw New ArgumentException("Gan must be a IGan and not null!", "gan")
        '### Redim result-arrays
        Exhaust_ErrNo = 0
        ' Exhaust_ErrNo was just reset, so the DLL receives 0 by reference; _Res9(8) gives 9
        ' slots, 10 after padding.
        ReDim _Res9(8)      '### Results of state-calculation
        ' Each composition array gets 58 slots (indices 0..57) and is padded to 59 afterwards.
        ReDim _x58_dry(57)
        ReDim _x58_hum(57)
        ReDim _x58_vol_dry(57)
        ReDim _x58_vol_hum(57)
        ReDim _x58_mas_dry(57)
        ReDim _x58_mas_hum(57)
        ReDim x_conv58(57)
        '### Call DLL
        If Licensed(xi) Then
            exhaust(HelperFunctions.DropFirstElemet(xi.ToArray), lambda, phi, Pamb, Tamb, P_Exh, T_Exh, check, _x58_dry, _x58_hum, _x58_vol_dry, _x58_vol_hum, _x58_mas_dry, _x58_mas_hum, _Res9, x_conv58, Exhaust_ErrNo)
        Else
            ' Unlicensed: every exhaust getter returns the text for code 8, while the x58_* IGan
            ' properties get all-zero arrays because they never consult the error code.
            Exhaust_ErrNo = 8
        End If
        '### Convert to 1-based arrays
        _Res9 = HelperFunctions.InsertFirstElement(0.0, _Res9)
        ' The GasComponent indices used by the getters below address these padded arrays, not the
        ' native 0-based ones.
        _x58_dry = HelperFunctions.InsertFirstElement(0.0, _x58_dry)
        _x58_hum = HelperFunctions.InsertFirstElement(0.0, _x58_hum)
        _x58_vol_dry = HelperFunctions.InsertFirstElement(0.0, _x58_vol_dry)
        _x58_vol_hum = HelperFunctions.InsertFirstElement(0.0, _x58_vol_hum)
        _x58_mas_dry = HelperFunctions.InsertFirstElement(0.0, _x58_mas_dry)
        _x58_mas_hum = HelperFunctions.InsertFirstElement(0.0, _x58_mas_hum)
        x_conv58 = HelperFunctions.InsertFirstElement(0.0, x_conv58)
    End Sub
    '### Properties for the Combustion-Worksheet
    ReadOnly Property Vol_Air_min Implements ICombustion.Vol_Air_min
        Get
            ' Needs calc_Combustion to have run; before that _Res2 is Nothing. Comb_ErrNo of 1 or
            ' more replaces the value with error text.
            Return ErrorMessage.MessageToCell(_Res2(1), Comb_ErrNo)
        End Get
    End Property
    ReadOnly Property Vol_Air Implements ICombustion.Vol_Air
        Get
            Return ErrorMessage.MessageToCell(_Res2(2), Comb_ErrNo)
        End Get
    End Property

    '### Properties for the Exhaust-Worksheet
    ReadOnly Property xN2_dry Implements ICombustion.xN2_dry
        Get
            ' All exhaust getters share Exhaust_ErrNo, so one failed call turns every one of them
            ' into the same error text.
            Return ErrorMessage.MessageToCell(_x58_dry(GasComponent.N2), Exhaust_ErrNo)
        End Get
    End Property
    ReadOnly Property xN2_hum Implements ICombustion.xN2_hum
        Get
            Return ErrorMessage.MessageToCell(_x58_hum(GasComponent.N2), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property xCO2_dry Implements ICombustion.xCO2_dry
        Get
            Return ErrorMessage.MessageToCell(_x58_dry(GasComponent.CO2), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property xCO2_hum Implements ICombustion.xCO2_hum
        Get
            Return ErrorMessage.MessageToCell(_x58_hum(GasComponent.CO2), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property xAr_dry Implements ICombustion.xAr_dry
        Get
            Return ErrorMessage.MessageToCell(_x58_dry(GasComponent.Ar), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property xAr_hum Implements ICombustion.xAr_hum
        Get
            Return ErrorMessage.MessageToCell(_x58_hum(GasComponent.Ar), Exhaust_ErrNo)
        End Get
    End Property


    ReadOnly Property xO2_dry Implements ICombustion.xO2_dry
        Get
            Return ErrorMessage.MessageToCell(_x58_dry(GasComponent.O2), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property xO2_hum Implements ICombustion.xO2_hum
        Get
            Return ErrorMessage.MessageToCell(_x58_hum(GasComponent.O2), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property xH2O Implements ICombustion.xH2O
        Get
            ' Water is read only from the humid array; there is no dry counterpart.
            Return ErrorMessage.MessageToCell(_x58_hum(GasComponent.H2O), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property xSO2_dry Implements ICombustion.xSO2_dry
        Get
            Return ErrorMessage.MessageToCell(_x58_dry(GasComponent.SO2), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property xSO2_hum Implements ICombustion.xSO2_hum
        Get
            Return ErrorMessage.MessageToCell(_x58_hum(GasComponent.SO2), Exhaust_ErrNo)
        End Get
    End Property

    '###Hier kommen die Eigenschaften zu Res9mit Err-Abfrage rein
    ReadOnly Property Vol_ex_dry Implements ICombustion.Vol_ex_dry
        Get
            ' Res9 slots 1..8 map to these eight getters in order; slot 9, the DLL's last value,
            ' is reachable only through Prop_Res9(9).
            Return ErrorMessage.MessageToCell(_Res9(1), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property Vol_ex_hum Implements ICombustion.Vol_ex_hum
        Get
            Return ErrorMessage.MessageToCell(_Res9(2), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property Rho_dry Implements ICombustion.Rho_dry
        Get
            Return ErrorMessage.MessageToCell(_Res9(3), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property Rho_hum Implements ICombustion.Rho_hum
        Get
            Return ErrorMessage.MessageToCell(_Res9(4), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property cp_dry Implements ICombustion.cp_dry
        Get
            Return ErrorMessage.MessageToCell(_Res9(5), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property cp_hum Implements ICombustion.cp_hum
        Get
            Return ErrorMessage.MessageToCell(_Res9(6), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property DynVis_dry Implements ICombustion.DynVis_dry
        Get
            Return ErrorMessage.MessageToCell(_Res9(7), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property DynVis_hum Implements ICombustion.DynVis_hum
        Get
            Return ErrorMessage.MessageToCell(_Res9(8), Exhaust_ErrNo)
        End Get
    End Property

    ReadOnly Property Prop_Res9(i As Integer) Implements ICombustion.Prop_Res9
        Get
            ' The index passes straight through: i = 0 returns the 0.0 pad, and i above 9 throws
            ' before the error code is checked, because the array is read first.
            Return ErrorMessage.MessageToCell(_Res9(i), Exhaust_ErrNo)
        End Get
    End Property

    '### Ergebnis-Props
    ReadOnly Property x58_dry As IGan Implements ICombustion.x58_dry
        Get
            ' Passes the padded 59-element array and ignores Exhaust_ErrNo, so after an unlicensed
            ' call this receives all zeros and no error is reported.
            Return Application.CreateGanFromComponents(_x58_dry)
        End Get
    End Property

    ReadOnly Property x58_hum As IGan Implements ICombustion.x58_hum
        Get
            Return Application.CreateGanFromComponents(_x58_hum)
        End Get
    End Property

    ReadOnly Property x58_vol_dry As IGan Implements ICombustion.x58_vol_dry
        Get
            Return Application.CreateGanFromComponents(_x58_vol_dry)
        End Get
    End Property

    ReadOnly Property x58_vol_hum As IGan Implements ICombustion.x58_vol_hum
        Get
            Return Application.CreateGanFromComponents(_x58_vol_hum)
        End Get
    End Property

    ReadOnly Property c58_mas_dry As IGan Implements ICombustion.c58_mas_dry
        Get
            Return Application.CreateGanFromComponents(_x58_mas_dry)
        End Get
    End Property

    ReadOnly Property c58_mas_hum As IGan Implements ICombustion.c58_mas_hum
        Get
            Return Application.CreateGanFromComponents(_x58_mas_hum)
        End Get
    End Property
    '### Rohwertprop. Eigenschaft
    ReadOnly Property ConvertedGan As IGan Implements ICombustion.ConvertedGan
        Get
            ' Before either calc method runs, x_conv58 is Nothing.
            Return Application.CreateGanFromComponents(x_conv58)
        End Get
    End Property


End Class
