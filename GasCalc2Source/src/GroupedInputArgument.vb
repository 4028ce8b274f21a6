''' <summary>
''' Argument with a title, empty symbol and unit, and no default value, that keeps the given inputs
''' array as passed.
''' </summary>
Public Class GroupedInputArgument
    Inherits CalculationArgument

    Private _Inputs() As CalculationArgument

    Public Sub New(ByVal title As String, ByVal ParamArray inputs() As CalculationArgument)
        MyBase.New(title, String.Empty, String.Empty, Nothing)
        _Inputs = inputs
    End Sub

    Public ReadOnly Property Inputs As CalculationArgument()
        Get
            Return _Inputs
        End Get
    End Property
End Class
