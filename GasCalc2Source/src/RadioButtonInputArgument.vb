''' <summary>
''' Keeps the key and label pairs in a dictionary, so duplicate keys make construction throw, and
''' the shorter constructor passes unitDependent as False. Labels and the description are
''' localization keys looked up through ClsMultiLanguage.getItemNameFor. When unitDependent is set,
''' the key first gets "_bar" appended if FrmGasCalc.ConvertUnitsToBarAndC is true, else "_MPa", so
''' a label "p" is looked up as "p_bar" or "p_MPa". FormatedValues builds a new dictionary mapping
''' every key to its localized label. FormatedValue does the same for the current Value, and any key
''' that is absent yields the text "ERR: Key not found!" rather than an exception.
''' </summary>
Public Class RadioButtonInputArgument
    Inherits CalculationArgument

    Private _UnitDependent As Boolean
    Private _Description As String
    Private _Values As New Dictionary(Of Object, String)

    Public Sub New(ByVal name As String, ByVal symbol As String, ByVal unit As String, ByVal defaultValue As Object, ByVal description As String, ByVal ParamArray values As KeyValuePair(Of Object, String)())
        Me.New(name, symbol, unit, False, defaultValue, description, values)
    End Sub

    Public Sub New(ByVal name As String, ByVal symbol As String, ByVal unit As String, ByVal unitDependent As Boolean, ByVal defaultValue As Object, ByVal description As String, ByVal ParamArray values As KeyValuePair(Of Object, String)())
        MyBase.New(name, symbol, unit, defaultValue)
        Me._UnitDependent = unitDependent
        Me._Description = description
        For Each item As KeyValuePair(Of Object, String) In values
            _Values.Add(item.Key, item.Value)
        Next
    End Sub

    Public ReadOnly Property Description As String
        Get
            If _UnitDependent Then
                If FrmGasCalc.ConvertUnitsToBarAndC Then
                    Return ClsMultiLanguage.getItemNameFor(_Description & "_bar")
                Else
                    Return ClsMultiLanguage.getItemNameFor(_Description & "_MPa")
                End If
            Else
                Return ClsMultiLanguage.getItemNameFor(_Description)
            End If
        End Get
    End Property

    Public ReadOnly Property Values As Dictionary(Of Object, String)
        Get
            Return _Values
        End Get
    End Property

    Public ReadOnly Property FormatedValues As Dictionary(Of Object, String)
        Get
            Dim result As New Dictionary(Of Object, String)
            For Each key As Object In _Values.Keys
                result.Add(key, InternalFormatValue(key))
            Next
            Return result
        End Get
    End Property

    Public Overrides ReadOnly Property FormatedValue As String
        Get
            Return InternalFormatValue(Value)
        End Get
    End Property

    Private Function InternalFormatValue(ByVal key As Object) As String
        If Not _Values.ContainsKey(key) Then Return "ERR: Key not found!"
        Dim v As String = _Values(key)
        If _UnitDependent Then
            If FrmGasCalc.ConvertUnitsToBarAndC Then
                Return ClsMultiLanguage.getItemNameFor(v & "_bar")
            Else
                Return ClsMultiLanguage.getItemNameFor(v & "_MPa")
            End If
        Else
            Return ClsMultiLanguage.getItemNameFor(v)
        End If
    End Function
End Class
