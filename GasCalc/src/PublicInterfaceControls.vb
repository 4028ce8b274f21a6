' Defines the COM-visible enums and the IApplication root object that clients start from.
' IApplication exposes the license handler and four ways to build an IGan. Each calculator is
' reachable both through a read-only property and through a matching CreateNew function. Fixed
' Guids keep these types' COM identities stable.
Imports System.Runtime.InteropServices

''' <summary>
''' Members carry implicit values from 0 (X21) to 14 (G260_BiogasH_LPG), so COM callers passing
''' integers depend on this order; inserting a member shifts every later value.
''' </summary>
<Guid("6D3F5EF2-209B-4A40-9ED7-AFBF26D31387"), ComVisible(True)>
Public Enum DemoGan
    X21
    X58
    NordseeErdgasH
    MischErdgasH
    RusslandErdgasH
    HollandErdgasL
    VerbundErdgasL
    WeserEmsErdgasL
    G260_RusslandErdgasH
    G260_NordseeErdgasH
    G260_DaenemarkErdgasH
    G260_HollandErdgasL
    G260_DeutschlandErdgasL
    G260_BiogasH
    G260_BiogasH_LPG
End Enum


<Guid("838C54D9-FCE8-49EA-BC1E-DDBBFC832B76"), ComVisible(True)>
Public Enum GasComponent
    CH4 = 1
    N2 = 2
    CO2 = 3
    C2H6 = 4
    C3H8 = 5
    n_C4H10 = 6
    i_C4H10 = 7
    n_C5H12 = 8
    i_C5H12 = 9
    n_C6H14 = 10
    n_C7H16 = 11
    n_C8H18 = 12
    n_C9H20 = 13
    n_C10H22 = 14
    He = 15
    Ar = 16
    H2 = 17
    O2 = 18
    CO = 19
    H2O = 20
    H2S = 21
    neo_C5H12 = 22
    i_C6H14 = 23
    z3_C6H14 = 24
    z2_2_C6H14 = 25
    z2_3_C6H14 = 26
    C2H4 = 27
    C3H6 = 28
    z1_C4H8 = 29
    cis_2_C4H8 = 30
    tra_2_C4H8 = 31
    i_C4H8 = 32
    z1_C5H10 = 33
    C3H4 = 34
    z1_2_C4H6 = 35
    z1_3_C4H6 = 36
    C2H2 = 37
    C5H10 = 38
    z_5_C6H12 = 39
    C7H14 = 40
    c_C6H12 = 41
    z6_C7H14 = 42
    C8H16 = 43
    C6H6 = 44
    C7H8 = 45
    C8H10 = 46
    o_C8H10 = 47
    CH3OH = 48
    CH3SH = 49
    NH3 = 50
    HCN = 51
    COS = 52
    CS2 = 53
    Ne = 54
    SO2 = 55
    N2O = 56
    Kr = 57
    Xe = 58
End Enum

<Guid("86EEFEC7-D069-4E30-9CB7-E81A45EC7593"), ComVisible(True)>
Public Interface IApplication

    ''' <summary>
    ''' The license form reads all of its displayed state through this handler.
    ''' </summary>
    ReadOnly Property LicenseHandler() As ILicenseHandler

    Function CreateGan() As IGan

    Function CreateDemoGan(DemoGan As DemoGan) As IGan

    Function CreateGanFromComponents(components As Double()) As IGan

    Function CreateGanFrom59IsoComponents(components As Double()) As IGan

    ReadOnly Property Aga8 As IAGA8

    ReadOnly Property CO2 As ICO2

    ReadOnly Property Combustion As ICombustion

    ReadOnly Property Compress As ICompress

    ReadOnly Property GasProp1995 As IGasProp1995

    ReadOnly Property Gerg2008 As IGerg2008

    ReadOnly Property GWater As IGWater

    ReadOnly Property Heater As IHeater

    ReadOnly Property MNumber As IMNumber

    ReadOnly Property SGerg As ISGerg

    ''' <summary>
    ''' SGerg88 shares the ISGerg interface with SGerg, so both offer the same members.
    ''' </summary>
    ReadOnly Property SGerg88 As ISGerg

    ReadOnly Property TranProp As ITranProp

    ReadOnly Property Orifice As IOrifice

    ReadOnly Property GasProp As IGasProp

    ''' <summary>
    ''' Each CreateNew function returns an IAGA8-style interface of the same type as its matching
    ''' property.
    ''' </summary>
    Function CreateNewAga8() As IAGA8

    Function CreateNewCO2() As ICO2

    Function CreateNewCombustion() As ICombustion

    Function CreateNewCompress() As ICompress

    Function CreateNewGasProp1995() As IGasProp1995

    Function CreateNewGerg2008() As IGerg2008

    Function CreateNewGWater() As IGWater

    Function CreateNewHeater() As IHeater

    Function CreateNewMNumber() As IMNumber

    Function CreateNewSGerg() As ISGerg

    Function CreateNewSGerg88() As ISGerg

    Function CreateNewTranProp() As ITranProp

    Function CreateNewOrifice() As IOrifice

    Function CreateNewGasProp() As IGasProp
End Interface
