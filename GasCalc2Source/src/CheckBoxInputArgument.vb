''' <summary>
''' Argument with the given name, empty symbol and unit, and default value 1.
''' </summary>
Public Class CheckBoxInputArgument
    Inherits CalculationArgument

    Public Sub New(ByVal name As String)
        MyBase.New(name, String.Empty, String.Empty, 1)
    End Sub

End Class
