''' <summary>
''' Reads name, symbol, unit and module from the localized text that ClsMultiLanguage.getItemNameFor
''' returns for the function name, splitting it on '$' on every read. If the split gives more than
''' four parts, part 1 is the module and parts 2 to 4 are name, symbol and unit; otherwise Module is
''' Nothing and parts 1 to 3 are used. For example, "a$M$N$S$U" splits into five parts, giving
''' module M, name N, symbol S and unit U. With a module, Format comes from
''' FrmGasCalc.FunktionsUebersicht.getNKSForFunction instead of the base. ToString yields "symbol =
''' value unit".
''' </summary>
Public Class LocalizedArgument
    Inherits CalculationArgument

    Private _LocalizationLookup As String
    Private _Module As String

    Public Sub New(ByVal functionName As String)
        _LocalizationLookup = functionName
    End Sub

    Public Sub New(ByVal functionName As String, ByVal pretendUnitConvertion As Boolean)
        MyBase.New(String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, pretendUnitConvertion)
        _LocalizationLookup = functionName
    End Sub

    Public Sub New(ByVal functionName As String, ByVal defaultValue As Object)
        MyBase.New(String.Empty, String.Empty, String.Empty, defaultValue)
        _LocalizationLookup = functionName
    End Sub

    Public Sub New(ByVal functionName As String, ByVal defaultValue As Object, ByVal pretendUnitConvertion As Boolean)
        MyBase.New(String.Empty, String.Empty, String.Empty, defaultValue, String.Empty, pretendUnitConvertion)
        _LocalizationLookup = functionName
    End Sub

    Private ReadOnly Property IsLocalizedWithModule As Boolean
        Get
            Return ClsMultiLanguage.getItemNameFor(_LocalizationLookup).Split("$"c).Length > 4
        End Get
    End Property

    Public ReadOnly Property LocalizationLookup As String
        Get
            Return _LocalizationLookup
        End Get
    End Property

    Public ReadOnly Property [Module] As String
        Get
            If IsLocalizedWithModule Then 'check for new internal language file standart
                Return ClsMultiLanguage.getItemNameFor(_LocalizationLookup).Split("$"c)(1)
            End If
            Return Nothing
        End Get
    End Property

    Public Overrides ReadOnly Property Name As String
        Get
            If IsLocalizedWithModule Then 'check for new internal language file standart
                Return ClsMultiLanguage.getItemNameFor(_LocalizationLookup).Split("$"c)(2)
            End If
            Return ClsMultiLanguage.getItemNameFor(_LocalizationLookup).Split("$"c)(1)
        End Get
    End Property

    Public Overrides ReadOnly Property Symbol As String
        Get
            If IsLocalizedWithModule Then 'check for new internal language file standart
                Return ClsMultiLanguage.getItemNameFor(_LocalizationLookup).Split("$"c)(3)
            End If
            Return ClsMultiLanguage.getItemNameFor(_LocalizationLookup).Split("$"c)(2)
        End Get
    End Property

    Public Overrides ReadOnly Property Unit As String
        Get
            If IsLocalizedWithModule Then 'check for new internal language file standart
                Return ClsMultiLanguage.getItemNameFor(_LocalizationLookup).Split("$"c)(4)
            End If
            Return ClsMultiLanguage.getItemNameFor(_LocalizationLookup).Split("$"c)(3)
        End Get
    End Property

    Public Overrides ReadOnly Property Format As String
        Get
            If IsLocalizedWithModule Then
                Return FrmGasCalc.FunktionsUebersicht.getNKSForFunction(_LocalizationLookup)
            End If
            Return MyBase.Format
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return String.Format("{0} = {2} {1}", Symbol, Unit, Value)
    End Function
End Class
