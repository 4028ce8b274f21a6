' Holds one named calculation value with its symbol, unit, format string and default, and raises
' ValueChanged each time Value is assigned. DisplayValue and DisplayUnit translate between the
' stored unit and the shown one: when the form's ConvertUnitsToBarAndC flag is set, K is shown as
' °C and MPa as bar. Numbers written through DisplayValue are converted back before they reach
' Value. FormatedValue formats the display form with the current UI culture. PretendUnitConvertion
' switches the unit label but leaves the number untouched.
Imports System.ComponentModel
Public Class CalculationArgument
    Private _Name As String
    Private _Symbol As String
    Private _Unit As String
    Private _Value As Object
    Private _DefaultValue As Object
    Private _Format As String = ""
    ''' <summary>
    ''' When True, DisplayUnit still reports °C or bar, but both conversion functions return the
    ''' number unchanged.
    ''' </summary>
    Private _PretendUnitConvertion As Boolean

    ''' <summary>
    ''' Raised on every assignment, including one that stores an equal value and one made through
    ''' DisplayValue.
    ''' </summary>
    Public Event ValueChanged As EventHandler(Of EventArgs)

    ''' <summary>
    ''' Leaves every field Nothing except _Format, which stays "".
    ''' </summary>
    Protected Sub New()

    End Sub

    ''' <summary>
    ''' The shorter overloads chain down with format "" and pretendUnitConvertion False.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal symbol As String, ByVal unit As String, ByVal defaultValue As Object)
        Me.New(name, symbol, unit, defaultValue, "")
    End Sub
    Public Sub New(ByVal name As String, ByVal symbol As String, ByVal unit As String, ByVal defaultValue As Object, ByVal format As String)
        Me.New(name, symbol, unit, defaultValue, format, False)
    End Sub
    Public Sub New(ByVal name As String, ByVal symbol As String, ByVal unit As String, ByVal defaultValue As Object, ByVal format As String, ByVal pretendUnitConvertion As Boolean)
        _Name = name
        _Symbol = symbol
        _Unit = unit
        _Value = defaultValue
        ' The default is kept apart from the value so ConvertToDisplay can spot when the value is
        ' still the default and round it.
        _DefaultValue = defaultValue
        _Format = format
        _PretendUnitConvertion = pretendUnitConvertion
    End Sub

    Public Overridable ReadOnly Property Name() As String
        Get
            ' Name is not returned as stored; each read passes it through
            ' ClsMultiLanguage.getItemNameFor.
            Return ClsMultiLanguage.getItemNameFor(_Name)
        End Get
    End Property
    Public Overridable ReadOnly Property Symbol() As String
        Get
            Return _Symbol
        End Get
    End Property
    Public Overridable ReadOnly Property Unit() As String
        Get
            Return _Unit
        End Get
    End Property
    Public Overridable ReadOnly Property Format() As String
        Get
            Return _Format
        End Get
    End Property
    Public Overridable ReadOnly Property PretendUnitConvertion() As Boolean
        Get
            Return _PretendUnitConvertion
        End Get
    End Property
    'the actual value
    Public Property Value() As Object
        Get
            Return _Value
        End Get
        Set(ByVal sValue As Object)
            _Value = sValue
            ' Listeners run after the new value is stored, so reading Value inside the handler
            ' sees it.
            RaiseEvent ValueChanged(Me, New EventArgs)
        End Set
    End Property
    'a formated string
    Public Overridable ReadOnly Property FormatedValue() As String
        Get
            Dim formatString As String
            ' With Format "0.00" the pattern becomes "{0:0.00}", so 25.5 is shown as "25.50" or
            ' "25,50" depending on the UI culture.
            If Me.Format.Length > 0 Then
                formatString = "{0:" & Me.Format & "}"
            Else
                formatString = "{0}"
            End If
            Return String.Format(Globalization.CultureInfo.CurrentUICulture, formatString, Me.DisplayValue)
        End Get
    End Property

#Region "implement unit handling"
    Private ReadOnly Property UnitConversionRequired() As Boolean
        Get
            ' The flag is read on every access, so changing it changes how every argument is shown
            ' without rewriting any stored value.
            Return FrmGasCalc.ConvertUnitsToBarAndC
        End Get
    End Property

    'the current unit that is used to display the value
    Public ReadOnly Property DisplayUnit() As String
        Get
            ' Only K and MPa are renamed; a Nothing unit or any other unit is returned unchanged.
            If Me.Unit Is Nothing OrElse UnitConversionRequired = False Then
                Return Me.Unit
            Else
                Select Case Me.Unit
                    Case "K"
                        Return "°C"
                    Case "MPa"
                        Return "bar"
                    Case Else
                        Return Me.Unit
                End Select
            End If
        End Get
    End Property
    'value for display, with correct unit handling
    Public Property DisplayValue() As Object
        Get
            ' Values that IsNumeric rejects are shown as they are, with no conversion.
            If Me.UnitConversionRequired AndAlso IsNumeric(Me.Value) Then
                Return ConvertToDisplay(Me.Value)
            Else
                Return Me.Value
            End If
        End Get
        Set(ByVal value As Object)
            ' Converts back to the stored unit, for example 25 °C is stored as 298.15 K and 5 bar
            ' as 0.5 MPa.
            If Me.UnitConversionRequired AndAlso IsNumeric(value) Then
                Me.Value = ConvertToArgument(value)
            Else
                Me.Value = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Object value is converted to Double on the call, so a numeric string accepted by
    ''' IsNumeric arrives here as a number.
    ''' </summary>
    Private Function ConvertToDisplay(ByVal argumentValue As Double) As Double
        'no unit no convertion
        If Unit Is Nothing Then
            Return argumentValue
        Else
            'skip convertion if required
            If PretendUnitConvertion Then Return argumentValue
            Dim dValue As Double
            Select Case Unit
                Case "K"
                    ' For example 300 K becomes 26.85 °C and 1 MPa becomes 10 bar.
                    dValue = argumentValue - 273.15
                Case "MPa"
                    dValue = argumentValue * 10.0
                Case Else
                    Return argumentValue
            End Select
            'round to 4 if result of convertion == default value
            If argumentValue = _DefaultValue Then
                Return Math.Round(dValue, 4)
            Else
                Return dValue
            End If
        End If
    End Function
    ''' <summary>
    ''' The inverse of ConvertToDisplay, with no rounding: 26.85 °C gives back 300 K, apart from
    ''' floating-point error.
    ''' </summary>
    Private Function ConvertToArgument(ByVal displayedValue As Double) As Double
        'no unit no convertion
        If Unit Is Nothing Then
            Return displayedValue
        Else
            'skip convertion if required
            If PretendUnitConvertion Then Return displayedValue
            Select Case Unit
                Case "K"
                    Return displayedValue + 273.15
                Case "MPa"
                    Return displayedValue / 10.0
                Case Else
                    Return displayedValue
            End Select
        End If
    End Function
#End Region

End Class
