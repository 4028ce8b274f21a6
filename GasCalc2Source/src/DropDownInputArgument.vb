''' <summary>
''' Copies the key and label pairs given at construction into a dictionary, so a duplicate key makes
''' Dictionary.Add throw. FormatedValue walks those pairs and compares each key with the current
''' Value. On the first match it returns the label localized through
''' ClsMultiLanguage.getItemNameFor. When no key matches, it falls back to the base class
''' formatting.
''' </summary>
Public Class DropDownInputArgument
    Inherits CalculationArgument

    Private _Values As New Dictionary(Of Object, String)
    Public Sub New(ByVal name As String, ByVal symbol As String, ByVal unit As String, ByVal defaultValue As Object, ByVal ParamArray values() As KeyValuePair(Of Object, String))
        MyBase.New(name, symbol, unit, defaultValue)
        For Each item As KeyValuePair(Of Object, String) In values
            _Values.Add(item.Key, item.Value)
        Next
    End Sub

    Public ReadOnly Property Values As Dictionary(Of Object, String)
        Get
            Return _Values
        End Get
    End Property

    Public Overrides ReadOnly Property FormatedValue As String
        Get
            For Each item As KeyValuePair(Of Object, String) In _Values
                If item.Key = Value Then
                    Return ClsMultiLanguage.getItemNameFor(item.Value)
                End If
            Next
            Return MyBase.FormatedValue
        End Get
    End Property
End Class
